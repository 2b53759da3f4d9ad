Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ContactEditForm8
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
#End Region
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing Then
                If Not components Is Nothing Then components.Dispose()
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdPrev = New System.Windows.Forms.Button()
        Me.cmdTime0 = New System.Windows.Forms.Button()
        Me.cmdDate0 = New System.Windows.Forms.Button()
        Me.cmdTime1 = New System.Windows.Forms.Button()
        Me.cmdDate1 = New System.Windows.Forms.Button()
        Me.panelMyNotes = New System.Windows.Forms.Panel()
        Me.btnFindOn1 = New System.Windows.Forms.Button()
        Me.panelFind1 = New System.Windows.Forms.Panel()
        Me.btnFindOff1 = New System.Windows.Forms.Button()
        Me.lblFind1 = New System.Windows.Forms.Label()
        Me.btnFind1 = New System.Windows.Forms.Button()
        Me.txtFind1 = New System.Windows.Forms.TextBox()
        Me.panelNotes1 = New System.Windows.Forms.Panel()
        Me.chkSpellCheck1 = New System.Windows.Forms.CheckBox()
        Me.cmdInsertPhraseNotes1 = New System.Windows.Forms.Button()
        Me.lblPriNotes1 = New System.Windows.Forms.Label()
        Me.lblPriNotes = New System.Windows.Forms.Label()
        Me.panelNotes = New System.Windows.Forms.Panel()
        Me.btnFindOn0 = New System.Windows.Forms.Button()
        Me.panelFind0 = New System.Windows.Forms.Panel()
        Me.btnFindOff0 = New System.Windows.Forms.Button()
        Me.lblFind0 = New System.Windows.Forms.Label()
        Me.btnFind0 = New System.Windows.Forms.Button()
        Me.txtFind0 = New System.Windows.Forms.TextBox()
        Me.panelNotes0 = New System.Windows.Forms.Panel()
        Me.chkSpellCheck0 = New System.Windows.Forms.CheckBox()
        Me.cmdInsertPhraseNotes0 = New System.Windows.Forms.Button()
        Me.lblNotes1 = New System.Windows.Forms.Label()
        Me.lblNotes2 = New System.Windows.Forms.Label()
        Me.panelCategories = New System.Windows.Forms.Panel()
        Me.rbCats1 = New QUAVABEX.CYVEVEXControls.cyvevexTreeViewCatsNet2()
        Me.cmdModifyCat = New QUAVABEX.rbButtonThin()
        Me.lblCat1 = New System.Windows.Forms.Label()
        Me.lblCat2 = New System.Windows.Forms.Label()
        Me.panelFields = New System.Windows.Forms.Panel()
        Me.panelFields2 = New System.Windows.Forms.Panel()
        Me.conCustom = New QUAVABEX.apiContactCustomThin()
        Me.cmdReviewPanel = New QUAVABEX.rbButtonThin()
        Me.cmdClearPanel = New QUAVABEX.rbButtonThin()
        Me.lblCustom = New System.Windows.Forms.Label()
        Me.lstDrop = New System.Windows.Forms.ListBox()
        Me.panelFolders = New System.Windows.Forms.Panel()
        Me.rbFolders1 = New QUAVABEX.CYVEVEXControls.cyvevexTreeViewFoldersNet()
        Me.cmdModifyFolders = New QUAVABEX.rbButtonThin()
        Me.lblFolders2 = New System.Windows.Forms.Label()
        Me.lblFolders1 = New System.Windows.Forms.Label()
        Me.chkDisableAutotext = New System.Windows.Forms.CheckBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblReadOnlyAll = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageNotes1 = New System.Windows.Forms.TabPage()
        Me.TabPageMyNotes1 = New System.Windows.Forms.TabPage()
        Me.TabPageFields1 = New System.Windows.Forms.TabPage()
        Me.TabPageFolders1 = New System.Windows.Forms.TabPage()
        Me.TabPageCats1 = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPageNotes2 = New System.Windows.Forms.TabPage()
        Me.TabPageMyNotes2 = New System.Windows.Forms.TabPage()
        Me.TabPageFields2 = New System.Windows.Forms.TabPage()
        Me.TabPageFolders2 = New System.Windows.Forms.TabPage()
        Me.TabPageCats2 = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.conEdit = New QUAVABEX.apiContactEdit()
        Me.panelMyNotes.SuspendLayout()
        Me.panelFind1.SuspendLayout()
        Me.panelNotes.SuspendLayout()
        Me.panelFind0.SuspendLayout()
        Me.panelCategories.SuspendLayout()
        Me.panelFields.SuspendLayout()
        Me.panelFields2.SuspendLayout()
        Me.panelFolders.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPageNotes1.SuspendLayout()
        Me.TabPageMyNotes1.SuspendLayout()
        Me.TabPageFields1.SuspendLayout()
        Me.TabPageFolders1.SuspendLayout()
        Me.TabPageCats1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(4, 528)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(97, 28)
        Me.cmdSave.TabIndex = 9
        Me.cmdSave.TabStop = False
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdNext
        '
        Me.cmdNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNext.Location = New System.Drawing.Point(913, 528)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNext.Size = New System.Drawing.Size(65, 28)
        Me.cmdNext.TabIndex = 8
        Me.cmdNext.TabStop = False
        Me.cmdNext.Text = "Next >>"
        Me.cmdNext.UseVisualStyleBackColor = True
        Me.cmdNext.Visible = False
        '
        'cmdPrev
        '
        Me.cmdPrev.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrev.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrev.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrev.Location = New System.Drawing.Point(848, 528)
        Me.cmdPrev.Name = "cmdPrev"
        Me.cmdPrev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrev.Size = New System.Drawing.Size(65, 28)
        Me.cmdPrev.TabIndex = 7
        Me.cmdPrev.TabStop = False
        Me.cmdPrev.Text = "<< Prev"
        Me.cmdPrev.UseVisualStyleBackColor = True
        Me.cmdPrev.Visible = False
        '
        'cmdTime0
        '
        Me.cmdTime0.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdTime0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTime0.Location = New System.Drawing.Point(64, 167)
        Me.cmdTime0.Name = "cmdTime0"
        Me.cmdTime0.Size = New System.Drawing.Size(57, 25)
        Me.cmdTime0.TabIndex = 12
        Me.cmdTime0.TabStop = False
        Me.cmdTime0.Text = "Time"
        '
        'cmdDate0
        '
        Me.cmdDate0.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdDate0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDate0.Location = New System.Drawing.Point(6, 167)
        Me.cmdDate0.Name = "cmdDate0"
        Me.cmdDate0.Size = New System.Drawing.Size(57, 25)
        Me.cmdDate0.TabIndex = 13
        Me.cmdDate0.TabStop = False
        Me.cmdDate0.Text = "Date"
        '
        'cmdTime1
        '
        Me.cmdTime1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdTime1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTime1.Location = New System.Drawing.Point(64, 167)
        Me.cmdTime1.Name = "cmdTime1"
        Me.cmdTime1.Size = New System.Drawing.Size(57, 25)
        Me.cmdTime1.TabIndex = 28
        Me.cmdTime1.TabStop = False
        Me.cmdTime1.Text = "Time"
        '
        'cmdDate1
        '
        Me.cmdDate1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdDate1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDate1.Location = New System.Drawing.Point(6, 167)
        Me.cmdDate1.Name = "cmdDate1"
        Me.cmdDate1.Size = New System.Drawing.Size(57, 25)
        Me.cmdDate1.TabIndex = 29
        Me.cmdDate1.TabStop = False
        Me.cmdDate1.Text = "Date"
        '
        'panelMyNotes
        '
        Me.panelMyNotes.BackColor = System.Drawing.SystemColors.Control
        Me.panelMyNotes.Controls.Add(Me.btnFindOn1)
        Me.panelMyNotes.Controls.Add(Me.panelFind1)
        Me.panelMyNotes.Controls.Add(Me.panelNotes1)
        Me.panelMyNotes.Controls.Add(Me.chkSpellCheck1)
        Me.panelMyNotes.Controls.Add(Me.cmdInsertPhraseNotes1)
        Me.panelMyNotes.Controls.Add(Me.cmdTime1)
        Me.panelMyNotes.Controls.Add(Me.cmdDate1)
        Me.panelMyNotes.Controls.Add(Me.lblPriNotes1)
        Me.panelMyNotes.Controls.Add(Me.lblPriNotes)
        Me.panelMyNotes.Cursor = System.Windows.Forms.Cursors.Default
        Me.panelMyNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelMyNotes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.panelMyNotes.Location = New System.Drawing.Point(0, 0)
        Me.panelMyNotes.Name = "panelMyNotes"
        Me.panelMyNotes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.panelMyNotes.Size = New System.Drawing.Size(474, 194)
        Me.panelMyNotes.TabIndex = 26
        '
        'btnFindOn1
        '
        Me.btnFindOn1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFindOn1.BackgroundImage = My.Resources.Resources.edit_find
        Me.btnFindOn1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnFindOn1.Location = New System.Drawing.Point(450, 1)
        Me.btnFindOn1.Name = "btnFindOn1"
        Me.btnFindOn1.Size = New System.Drawing.Size(23, 23)
        Me.btnFindOn1.TabIndex = 51
        Me.btnFindOn1.UseVisualStyleBackColor = True
        '
        'panelFind1
        '
        Me.panelFind1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelFind1.Controls.Add(Me.btnFindOff1)
        Me.panelFind1.Controls.Add(Me.lblFind1)
        Me.panelFind1.Controls.Add(Me.btnFind1)
        Me.panelFind1.Controls.Add(Me.txtFind1)
        Me.panelFind1.Location = New System.Drawing.Point(301, 0)
        Me.panelFind1.Name = "panelFind1"
        Me.panelFind1.Size = New System.Drawing.Size(172, 46)
        Me.panelFind1.TabIndex = 50
        Me.panelFind1.Visible = False
        '
        'btnFindOff1
        '
        Me.btnFindOff1.BackgroundImage = My.Resources.Resources.edit_close
        Me.btnFindOff1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnFindOff1.Location = New System.Drawing.Point(149, 22)
        Me.btnFindOff1.Name = "btnFindOff1"
        Me.btnFindOff1.Size = New System.Drawing.Size(23, 23)
        Me.btnFindOff1.TabIndex = 51
        Me.btnFindOff1.UseVisualStyleBackColor = True
        '
        'lblFind1
        '
        Me.lblFind1.AutoSize = True
        Me.lblFind1.Location = New System.Drawing.Point(53, 23)
        Me.lblFind1.Name = "lblFind1"
        Me.lblFind1.Size = New System.Drawing.Size(55, 17)
        Me.lblFind1.TabIndex = 2
        Me.lblFind1.Text = "find text"
        '
        'btnFind1
        '
        Me.btnFind1.BackgroundImage = My.Resources.Resources.edit_find
        Me.btnFind1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnFind1.Location = New System.Drawing.Point(149, 1)
        Me.btnFind1.Name = "btnFind1"
        Me.btnFind1.Size = New System.Drawing.Size(23, 23)
        Me.btnFind1.TabIndex = 1
        Me.btnFind1.UseVisualStyleBackColor = True
        '
        'txtFind1
        '
        Me.txtFind1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFind1.Location = New System.Drawing.Point(0, 3)
        Me.txtFind1.Name = "txtFind1"
        Me.txtFind1.Size = New System.Drawing.Size(149, 18)
        Me.txtFind1.TabIndex = 0
        '
        'panelNotes1
        '
        Me.panelNotes1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelNotes1.Location = New System.Drawing.Point(6, 48)
        Me.panelNotes1.Name = "panelNotes1"
        Me.panelNotes1.Size = New System.Drawing.Size(462, 120)
        Me.panelNotes1.TabIndex = 49
        '
        'chkSpellCheck1
        '
        Me.chkSpellCheck1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSpellCheck1.AutoSize = True
        Me.chkSpellCheck1.Location = New System.Drawing.Point(215, 168)
        Me.chkSpellCheck1.Name = "chkSpellCheck1"
        Me.chkSpellCheck1.Size = New System.Drawing.Size(93, 21)
        Me.chkSpellCheck1.TabIndex = 1
        Me.chkSpellCheck1.TabStop = False
        Me.chkSpellCheck1.Text = "Spell Check"
        Me.chkSpellCheck1.UseVisualStyleBackColor = True
        '
        'cmdInsertPhraseNotes1
        '
        Me.cmdInsertPhraseNotes1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdInsertPhraseNotes1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInsertPhraseNotes1.Location = New System.Drawing.Point(122, 167)
        Me.cmdInsertPhraseNotes1.Name = "cmdInsertPhraseNotes1"
        Me.cmdInsertPhraseNotes1.Size = New System.Drawing.Size(81, 25)
        Me.cmdInsertPhraseNotes1.TabIndex = 4
        Me.cmdInsertPhraseNotes1.TabStop = False
        Me.cmdInsertPhraseNotes1.Text = "Phrase"
        '
        'lblPriNotes1
        '
        Me.lblPriNotes1.AutoSize = True
        Me.lblPriNotes1.BackColor = System.Drawing.Color.Transparent
        Me.lblPriNotes1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPriNotes1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPriNotes1.Location = New System.Drawing.Point(8, 8)
        Me.lblPriNotes1.Name = "lblPriNotes1"
        Me.lblPriNotes1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPriNotes1.Size = New System.Drawing.Size(119, 17)
        Me.lblPriNotes1.TabIndex = 48
        Me.lblPriNotes1.Text = "My Personal Notes"
        '
        'lblPriNotes
        '
        Me.lblPriNotes.AutoSize = True
        Me.lblPriNotes.BackColor = System.Drawing.Color.Transparent
        Me.lblPriNotes.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPriNotes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPriNotes.Location = New System.Drawing.Point(8, 28)
        Me.lblPriNotes.Name = "lblPriNotes"
        Me.lblPriNotes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPriNotes.Size = New System.Drawing.Size(213, 17)
        Me.lblPriNotes.TabIndex = 37
        Me.lblPriNotes.Text = "These notes are visible only to you."
        '
        'panelNotes
        '
        Me.panelNotes.BackColor = System.Drawing.SystemColors.Control
        Me.panelNotes.Controls.Add(Me.btnFindOn0)
        Me.panelNotes.Controls.Add(Me.panelFind0)
        Me.panelNotes.Controls.Add(Me.panelNotes0)
        Me.panelNotes.Controls.Add(Me.chkSpellCheck0)
        Me.panelNotes.Controls.Add(Me.cmdInsertPhraseNotes0)
        Me.panelNotes.Controls.Add(Me.cmdTime0)
        Me.panelNotes.Controls.Add(Me.cmdDate0)
        Me.panelNotes.Controls.Add(Me.lblNotes1)
        Me.panelNotes.Controls.Add(Me.lblNotes2)
        Me.panelNotes.Cursor = System.Windows.Forms.Cursors.Default
        Me.panelNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelNotes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.panelNotes.Location = New System.Drawing.Point(0, 0)
        Me.panelNotes.Margin = New System.Windows.Forms.Padding(0)
        Me.panelNotes.Name = "panelNotes"
        Me.panelNotes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.panelNotes.Size = New System.Drawing.Size(474, 194)
        Me.panelNotes.TabIndex = 2
        '
        'btnFindOn0
        '
        Me.btnFindOn0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFindOn0.BackgroundImage = My.Resources.Resources.edit_find
        Me.btnFindOn0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnFindOn0.Location = New System.Drawing.Point(450, 1)
        Me.btnFindOn0.Name = "btnFindOn0"
        Me.btnFindOn0.Size = New System.Drawing.Size(23, 23)
        Me.btnFindOn0.TabIndex = 50
        Me.btnFindOn0.UseVisualStyleBackColor = True
        '
        'panelFind0
        '
        Me.panelFind0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelFind0.Controls.Add(Me.btnFindOff0)
        Me.panelFind0.Controls.Add(Me.lblFind0)
        Me.panelFind0.Controls.Add(Me.btnFind0)
        Me.panelFind0.Controls.Add(Me.txtFind0)
        Me.panelFind0.Location = New System.Drawing.Point(301, 0)
        Me.panelFind0.Name = "panelFind0"
        Me.panelFind0.Size = New System.Drawing.Size(172, 46)
        Me.panelFind0.TabIndex = 49
        Me.panelFind0.Visible = False
        '
        'btnFindOff0
        '
        Me.btnFindOff0.BackgroundImage = My.Resources.Resources.edit_close
        Me.btnFindOff0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnFindOff0.Location = New System.Drawing.Point(149, 22)
        Me.btnFindOff0.Name = "btnFindOff0"
        Me.btnFindOff0.Size = New System.Drawing.Size(23, 23)
        Me.btnFindOff0.TabIndex = 51
        Me.btnFindOff0.UseVisualStyleBackColor = True
        '
        'lblFind0
        '
        Me.lblFind0.AutoSize = True
        Me.lblFind0.Location = New System.Drawing.Point(53, 23)
        Me.lblFind0.Name = "lblFind0"
        Me.lblFind0.Size = New System.Drawing.Size(55, 17)
        Me.lblFind0.TabIndex = 2
        Me.lblFind0.Text = "find text"
        '
        'btnFind0
        '
        Me.btnFind0.BackgroundImage = My.Resources.Resources.edit_find
        Me.btnFind0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnFind0.Location = New System.Drawing.Point(149, 1)
        Me.btnFind0.Name = "btnFind0"
        Me.btnFind0.Size = New System.Drawing.Size(23, 23)
        Me.btnFind0.TabIndex = 1
        Me.btnFind0.UseVisualStyleBackColor = True
        '
        'txtFind0
        '
        Me.txtFind0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFind0.Location = New System.Drawing.Point(0, 3)
        Me.txtFind0.Name = "txtFind0"
        Me.txtFind0.Size = New System.Drawing.Size(149, 18)
        Me.txtFind0.TabIndex = 0
        '
        'panelNotes0
        '
        Me.panelNotes0.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelNotes0.Location = New System.Drawing.Point(6, 48)
        Me.panelNotes0.Name = "panelNotes0"
        Me.panelNotes0.Size = New System.Drawing.Size(462, 120)
        Me.panelNotes0.TabIndex = 48
        '
        'chkSpellCheck0
        '
        Me.chkSpellCheck0.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSpellCheck0.AutoSize = True
        Me.chkSpellCheck0.Location = New System.Drawing.Point(215, 168)
        Me.chkSpellCheck0.Name = "chkSpellCheck0"
        Me.chkSpellCheck0.Size = New System.Drawing.Size(93, 21)
        Me.chkSpellCheck0.TabIndex = 1
        Me.chkSpellCheck0.TabStop = False
        Me.chkSpellCheck0.Text = "Spell Check"
        Me.chkSpellCheck0.UseVisualStyleBackColor = True
        '
        'cmdInsertPhraseNotes0
        '
        Me.cmdInsertPhraseNotes0.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdInsertPhraseNotes0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInsertPhraseNotes0.Location = New System.Drawing.Point(122, 167)
        Me.cmdInsertPhraseNotes0.Name = "cmdInsertPhraseNotes0"
        Me.cmdInsertPhraseNotes0.Size = New System.Drawing.Size(81, 25)
        Me.cmdInsertPhraseNotes0.TabIndex = 4
        Me.cmdInsertPhraseNotes0.TabStop = False
        Me.cmdInsertPhraseNotes0.Text = "Phrase"
        '
        'lblNotes1
        '
        Me.lblNotes1.AutoSize = True
        Me.lblNotes1.BackColor = System.Drawing.Color.Transparent
        Me.lblNotes1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNotes1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNotes1.Location = New System.Drawing.Point(8, 8)
        Me.lblNotes1.Name = "lblNotes1"
        Me.lblNotes1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNotes1.Size = New System.Drawing.Size(81, 17)
        Me.lblNotes1.TabIndex = 47
        Me.lblNotes1.Text = "Public Notes"
        '
        'lblNotes2
        '
        Me.lblNotes2.AutoSize = True
        Me.lblNotes2.BackColor = System.Drawing.Color.Transparent
        Me.lblNotes2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNotes2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNotes2.Location = New System.Drawing.Point(8, 28)
        Me.lblNotes2.Name = "lblNotes2"
        Me.lblNotes2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNotes2.Size = New System.Drawing.Size(370, 17)
        Me.lblNotes2.TabIndex = 36
        Me.lblNotes2.Text = "These notes are visible to everyone with access to the contact."
        '
        'panelCategories
        '
        Me.panelCategories.BackColor = System.Drawing.SystemColors.Control
        Me.panelCategories.Controls.Add(Me.rbCats1)
        Me.panelCategories.Controls.Add(Me.cmdModifyCat)
        Me.panelCategories.Controls.Add(Me.lblCat1)
        Me.panelCategories.Controls.Add(Me.lblCat2)
        Me.panelCategories.Cursor = System.Windows.Forms.Cursors.Default
        Me.panelCategories.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelCategories.ForeColor = System.Drawing.SystemColors.ControlText
        Me.panelCategories.Location = New System.Drawing.Point(0, 0)
        Me.panelCategories.Name = "panelCategories"
        Me.panelCategories.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.panelCategories.Size = New System.Drawing.Size(474, 194)
        Me.panelCategories.TabIndex = 3
        '
        'rbCats1
        '
        Me.rbCats1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbCats1.CatItems = Nothing
        Me.rbCats1.CheckBoxes = True
        Me.rbCats1.Location = New System.Drawing.Point(6, 48)
        Me.rbCats1.Name = "rbCats1"
        Me.rbCats1.Size = New System.Drawing.Size(462, 120)
        Me.rbCats1.TabIndex = 69
        '
        'cmdModifyCat
        '
        Me.cmdModifyCat.Alignment = QUAVABEX.rbButtonThin.AlignmentTypes.AlignText
        Me.cmdModifyCat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdModifyCat.Caption = "Modify"
        Me.cmdModifyCat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdModifyCat.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdModifyCat.HighlightWidth = 0
        Me.cmdModifyCat.Location = New System.Drawing.Point(6, 169)
        Me.cmdModifyCat.Name = "cmdModifyCat"
        Me.cmdModifyCat.Size = New System.Drawing.Size(81, 20)
        Me.cmdModifyCat.TabIndex = 18
        Me.cmdModifyCat.TabStop = False
        '
        'lblCat1
        '
        Me.lblCat1.AutoSize = True
        Me.lblCat1.BackColor = System.Drawing.Color.Transparent
        Me.lblCat1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCat1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCat1.Location = New System.Drawing.Point(8, 8)
        Me.lblCat1.Name = "lblCat1"
        Me.lblCat1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCat1.Size = New System.Drawing.Size(119, 17)
        Me.lblCat1.TabIndex = 45
        Me.lblCat1.Text = "Contact Categories"
        '
        'lblCat2
        '
        Me.lblCat2.AutoSize = True
        Me.lblCat2.BackColor = System.Drawing.Color.Transparent
        Me.lblCat2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCat2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCat2.Location = New System.Drawing.Point(8, 28)
        Me.lblCat2.Name = "lblCat2"
        Me.lblCat2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCat2.Size = New System.Drawing.Size(286, 17)
        Me.lblCat2.TabIndex = 44
        Me.lblCat2.Text = "Use the Modify button below to update this list."
        '
        'panelFields
        '
        Me.panelFields.BackColor = System.Drawing.SystemColors.Control
        Me.panelFields.Controls.Add(Me.panelFields2)
        Me.panelFields.Controls.Add(Me.cmdReviewPanel)
        Me.panelFields.Controls.Add(Me.cmdClearPanel)
        Me.panelFields.Controls.Add(Me.lblCustom)
        Me.panelFields.Cursor = System.Windows.Forms.Cursors.Default
        Me.panelFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelFields.ForeColor = System.Drawing.SystemColors.ControlText
        Me.panelFields.Location = New System.Drawing.Point(0, 0)
        Me.panelFields.Name = "panelFields"
        Me.panelFields.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.panelFields.Size = New System.Drawing.Size(474, 194)
        Me.panelFields.TabIndex = 1
        '
        'panelFields2
        '
        Me.panelFields2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelFields2.Controls.Add(Me.conCustom)
        Me.panelFields2.Location = New System.Drawing.Point(3, 28)
        Me.panelFields2.Name = "panelFields2"
        Me.panelFields2.Size = New System.Drawing.Size(466, 161)
        Me.panelFields2.TabIndex = 79
        '
        'conCustom
        '
        Me.conCustom.AutoSize = True
        Me.conCustom.BackColor = System.Drawing.SystemColors.Control
        Me.conCustom.DisableAutotext = False
        Me.conCustom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.conCustom.DropListBox = Nothing
        Me.conCustom.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.conCustom.Location = New System.Drawing.Point(0, 0)
        Me.conCustom.Margin = New System.Windows.Forms.Padding(0)
        Me.conCustom.Name = "conCustom"
        Me.conCustom.Size = New System.Drawing.Size(466, 161)
        Me.conCustom.TabIndex = 66
        '
        'cmdReviewPanel
        '
        Me.cmdReviewPanel.Alignment = QUAVABEX.rbButtonThin.AlignmentTypes.AlignText
        Me.cmdReviewPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReviewPanel.Caption = "Review"
        Me.cmdReviewPanel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReviewPanel.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdReviewPanel.HighlightWidth = 0
        Me.cmdReviewPanel.Location = New System.Drawing.Point(406, 8)
        Me.cmdReviewPanel.Name = "cmdReviewPanel"
        Me.cmdReviewPanel.Size = New System.Drawing.Size(65, 20)
        Me.cmdReviewPanel.TabIndex = 62
        Me.cmdReviewPanel.TabStop = False
        Me.cmdReviewPanel.Visible = False
        '
        'cmdClearPanel
        '
        Me.cmdClearPanel.Alignment = QUAVABEX.rbButtonThin.AlignmentTypes.AlignText
        Me.cmdClearPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClearPanel.Caption = "Clear"
        Me.cmdClearPanel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClearPanel.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdClearPanel.HighlightWidth = 0
        Me.cmdClearPanel.Location = New System.Drawing.Point(340, 8)
        Me.cmdClearPanel.Name = "cmdClearPanel"
        Me.cmdClearPanel.Size = New System.Drawing.Size(65, 20)
        Me.cmdClearPanel.TabIndex = 78
        Me.cmdClearPanel.TabStop = False
        '
        'lblCustom
        '
        Me.lblCustom.AutoSize = True
        Me.lblCustom.BackColor = System.Drawing.Color.Transparent
        Me.lblCustom.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCustom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCustom.Location = New System.Drawing.Point(8, 8)
        Me.lblCustom.Name = "lblCustom"
        Me.lblCustom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCustom.Size = New System.Drawing.Size(89, 17)
        Me.lblCustom.TabIndex = 59
        Me.lblCustom.Text = "Custom Fields"
        '
        'lstDrop
        '
        Me.lstDrop.BackColor = System.Drawing.SystemColors.Window
        Me.lstDrop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstDrop.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstDrop.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDrop.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstDrop.ItemHeight = 17
        Me.lstDrop.Location = New System.Drawing.Point(679, 495)
        Me.lstDrop.Name = "lstDrop"
        Me.lstDrop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstDrop.Size = New System.Drawing.Size(64, 87)
        Me.lstDrop.Sorted = True
        Me.lstDrop.TabIndex = 64
        Me.lstDrop.Visible = False
        '
        'panelFolders
        '
        Me.panelFolders.BackColor = System.Drawing.SystemColors.Control
        Me.panelFolders.Controls.Add(Me.rbFolders1)
        Me.panelFolders.Controls.Add(Me.cmdModifyFolders)
        Me.panelFolders.Controls.Add(Me.lblFolders2)
        Me.panelFolders.Controls.Add(Me.lblFolders1)
        Me.panelFolders.Cursor = System.Windows.Forms.Cursors.Default
        Me.panelFolders.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelFolders.ForeColor = System.Drawing.SystemColors.ControlText
        Me.panelFolders.Location = New System.Drawing.Point(0, 0)
        Me.panelFolders.Name = "panelFolders"
        Me.panelFolders.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.panelFolders.Size = New System.Drawing.Size(474, 194)
        Me.panelFolders.TabIndex = 31
        '
        'rbFolders1
        '
        Me.rbFolders1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbFolders1.CheckBoxes = True
        Me.rbFolders1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbFolders1.Indent = 22
        Me.rbFolders1.Location = New System.Drawing.Point(6, 48)
        Me.rbFolders1.Name = "rbFolders1"
        Me.rbFolders1.Size = New System.Drawing.Size(462, 120)
        Me.rbFolders1.TabIndex = 68
        '
        'cmdModifyFolders
        '
        Me.cmdModifyFolders.Alignment = QUAVABEX.rbButtonThin.AlignmentTypes.AlignText
        Me.cmdModifyFolders.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdModifyFolders.Caption = "Modify"
        Me.cmdModifyFolders.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdModifyFolders.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdModifyFolders.HighlightWidth = 0
        Me.cmdModifyFolders.Location = New System.Drawing.Point(6, 169)
        Me.cmdModifyFolders.Name = "cmdModifyFolders"
        Me.cmdModifyFolders.Size = New System.Drawing.Size(81, 20)
        Me.cmdModifyFolders.TabIndex = 49
        Me.cmdModifyFolders.TabStop = False
        '
        'lblFolders2
        '
        Me.lblFolders2.AutoSize = True
        Me.lblFolders2.BackColor = System.Drawing.Color.Transparent
        Me.lblFolders2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFolders2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFolders2.Location = New System.Drawing.Point(8, 28)
        Me.lblFolders2.Name = "lblFolders2"
        Me.lblFolders2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFolders2.Size = New System.Drawing.Size(317, 17)
        Me.lblFolders2.TabIndex = 52
        Me.lblFolders2.Text = "Use the Modify button below to update these values."
        '
        'lblFolders1
        '
        Me.lblFolders1.AutoSize = True
        Me.lblFolders1.BackColor = System.Drawing.Color.Transparent
        Me.lblFolders1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFolders1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFolders1.Location = New System.Drawing.Point(8, 8)
        Me.lblFolders1.Name = "lblFolders1"
        Me.lblFolders1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFolders1.Size = New System.Drawing.Size(154, 17)
        Me.lblFolders1.TabIndex = 51
        Me.lblFolders1.Text = "Contact Folders and Lists"
        '
        'chkDisableAutotext
        '
        Me.chkDisableAutotext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkDisableAutotext.AutoSize = True
        Me.chkDisableAutotext.BackColor = System.Drawing.SystemColors.Control
        Me.chkDisableAutotext.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDisableAutotext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDisableAutotext.Location = New System.Drawing.Point(204, 532)
        Me.chkDisableAutotext.Name = "chkDisableAutotext"
        Me.chkDisableAutotext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDisableAutotext.Size = New System.Drawing.Size(214, 21)
        Me.chkDisableAutotext.TabIndex = 60
        Me.chkDisableAutotext.TabStop = False
        Me.chkDisableAutotext.Text = "Disable Autotext Formatting (F2)"
        Me.chkDisableAutotext.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(101, 528)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(97, 28)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.TabStop = False
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'lblReadOnlyAll
        '
        Me.lblReadOnlyAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblReadOnlyAll.BackColor = System.Drawing.SystemColors.Control
        Me.lblReadOnlyAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblReadOnlyAll.ForeColor = System.Drawing.Color.Red
        Me.lblReadOnlyAll.Location = New System.Drawing.Point(4, 534)
        Me.lblReadOnlyAll.Name = "lblReadOnlyAll"
        Me.lblReadOnlyAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblReadOnlyAll.Size = New System.Drawing.Size(97, 28)
        Me.lblReadOnlyAll.TabIndex = 61
        Me.lblReadOnlyAll.Text = "READ ONLY"
        Me.lblReadOnlyAll.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageNotes1)
        Me.TabControl1.Controls.Add(Me.TabPageMyNotes1)
        Me.TabControl1.Controls.Add(Me.TabPageFields1)
        Me.TabControl1.Controls.Add(Me.TabPageFolders1)
        Me.TabControl1.Controls.Add(Me.TabPageCats1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(482, 224)
        Me.TabControl1.TabIndex = 80
        '
        'TabPageNotes1
        '
        Me.TabPageNotes1.Controls.Add(Me.panelNotes)
        Me.TabPageNotes1.Location = New System.Drawing.Point(4, 26)
        Me.TabPageNotes1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageNotes1.Name = "TabPageNotes1"
        Me.TabPageNotes1.Size = New System.Drawing.Size(474, 194)
        Me.TabPageNotes1.TabIndex = 0
        Me.TabPageNotes1.Text = "Notes"
        Me.TabPageNotes1.UseVisualStyleBackColor = True
        '
        'TabPageMyNotes1
        '
        Me.TabPageMyNotes1.Controls.Add(Me.panelMyNotes)
        Me.TabPageMyNotes1.Location = New System.Drawing.Point(4, 26)
        Me.TabPageMyNotes1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageMyNotes1.Name = "TabPageMyNotes1"
        Me.TabPageMyNotes1.Size = New System.Drawing.Size(474, 194)
        Me.TabPageMyNotes1.TabIndex = 1
        Me.TabPageMyNotes1.Text = "My Notes"
        Me.TabPageMyNotes1.UseVisualStyleBackColor = True
        '
        'TabPageFields1
        '
        Me.TabPageFields1.Controls.Add(Me.panelFields)
        Me.TabPageFields1.Location = New System.Drawing.Point(4, 26)
        Me.TabPageFields1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageFields1.Name = "TabPageFields1"
        Me.TabPageFields1.Size = New System.Drawing.Size(474, 194)
        Me.TabPageFields1.TabIndex = 2
        Me.TabPageFields1.Text = "Fields"
        Me.TabPageFields1.UseVisualStyleBackColor = True
        '
        'TabPageFolders1
        '
        Me.TabPageFolders1.Controls.Add(Me.panelFolders)
        Me.TabPageFolders1.Location = New System.Drawing.Point(4, 26)
        Me.TabPageFolders1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageFolders1.Name = "TabPageFolders1"
        Me.TabPageFolders1.Size = New System.Drawing.Size(474, 194)
        Me.TabPageFolders1.TabIndex = 3
        Me.TabPageFolders1.Text = "Folders"
        Me.TabPageFolders1.UseVisualStyleBackColor = True
        '
        'TabPageCats1
        '
        Me.TabPageCats1.Controls.Add(Me.panelCategories)
        Me.TabPageCats1.Location = New System.Drawing.Point(4, 26)
        Me.TabPageCats1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageCats1.Name = "TabPageCats1"
        Me.TabPageCats1.Size = New System.Drawing.Size(474, 194)
        Me.TabPageCats1.TabIndex = 4
        Me.TabPageCats1.Text = "Categories"
        Me.TabPageCats1.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPageNotes2)
        Me.TabControl2.Controls.Add(Me.TabPageMyNotes2)
        Me.TabControl2.Controls.Add(Me.TabPageFields2)
        Me.TabControl2.Controls.Add(Me.TabPageFolders2)
        Me.TabControl2.Controls.Add(Me.TabPageCats2)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(0, 0)
        Me.TabControl2.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(487, 224)
        Me.TabControl2.TabIndex = 81
        '
        'TabPageNotes2
        '
        Me.TabPageNotes2.Location = New System.Drawing.Point(4, 26)
        Me.TabPageNotes2.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageNotes2.Name = "TabPageNotes2"
        Me.TabPageNotes2.Size = New System.Drawing.Size(479, 194)
        Me.TabPageNotes2.TabIndex = 0
        Me.TabPageNotes2.Text = "Notes"
        Me.TabPageNotes2.UseVisualStyleBackColor = True
        '
        'TabPageMyNotes2
        '
        Me.TabPageMyNotes2.Location = New System.Drawing.Point(4, 26)
        Me.TabPageMyNotes2.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageMyNotes2.Name = "TabPageMyNotes2"
        Me.TabPageMyNotes2.Size = New System.Drawing.Size(479, 194)
        Me.TabPageMyNotes2.TabIndex = 1
        Me.TabPageMyNotes2.Text = "My Notes"
        Me.TabPageMyNotes2.UseVisualStyleBackColor = True
        '
        'TabPageFields2
        '
        Me.TabPageFields2.Location = New System.Drawing.Point(4, 26)
        Me.TabPageFields2.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageFields2.Name = "TabPageFields2"
        Me.TabPageFields2.Size = New System.Drawing.Size(479, 194)
        Me.TabPageFields2.TabIndex = 2
        Me.TabPageFields2.Text = "Fields"
        Me.TabPageFields2.UseVisualStyleBackColor = True
        '
        'TabPageFolders2
        '
        Me.TabPageFolders2.Location = New System.Drawing.Point(4, 26)
        Me.TabPageFolders2.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageFolders2.Name = "TabPageFolders2"
        Me.TabPageFolders2.Size = New System.Drawing.Size(479, 194)
        Me.TabPageFolders2.TabIndex = 3
        Me.TabPageFolders2.Text = "Folders"
        Me.TabPageFolders2.UseVisualStyleBackColor = True
        '
        'TabPageCats2
        '
        Me.TabPageCats2.Location = New System.Drawing.Point(4, 26)
        Me.TabPageCats2.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageCats2.Name = "TabPageCats2"
        Me.TabPageCats2.Size = New System.Drawing.Size(479, 194)
        Me.TabPageCats2.TabIndex = 4
        Me.TabPageCats2.Text = "Categories"
        Me.TabPageCats2.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(5, 300)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Panel1MinSize = 100
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl2)
        Me.SplitContainer1.Panel2MinSize = 100
        Me.SplitContainer1.Size = New System.Drawing.Size(973, 224)
        Me.SplitContainer1.SplitterDistance = 482
        Me.SplitContainer1.TabIndex = 82
        '
        'conEdit
        '
        Me.conEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.conEdit.Contact = Nothing
        Me.conEdit.DisableAutotext = False
        Me.conEdit.DropListBox = Nothing
        Me.conEdit.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.conEdit.HideCreateBy = False
        Me.conEdit.Location = New System.Drawing.Point(0, 0)
        Me.conEdit.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.conEdit.Name = "conEdit"
        Me.conEdit.Size = New System.Drawing.Size(981, 299)
        Me.conEdit.TabIndex = 0
        '
        'ContactEditForm8
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(984, 561)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.lstDrop)
        Me.Controls.Add(Me.chkDisableAutotext)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.cmdPrev)
        Me.Controls.Add(Me.conEdit)
        Me.Controls.Add(Me.lblReadOnlyAll)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(68, 99)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1000, 600)
        Me.Name = "ContactEditForm8"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Edit Contact"
        Me.panelMyNotes.ResumeLayout(False)
        Me.panelMyNotes.PerformLayout()
        Me.panelFind1.ResumeLayout(False)
        Me.panelFind1.PerformLayout()
        Me.panelNotes.ResumeLayout(False)
        Me.panelNotes.PerformLayout()
        Me.panelFind0.ResumeLayout(False)
        Me.panelFind0.PerformLayout()
        Me.panelCategories.ResumeLayout(False)
        Me.panelCategories.PerformLayout()
        Me.panelFields.ResumeLayout(False)
        Me.panelFields.PerformLayout()
        Me.panelFields2.ResumeLayout(False)
        Me.panelFields2.PerformLayout()
        Me.panelFolders.ResumeLayout(False)
        Me.panelFolders.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageNotes1.ResumeLayout(False)
        Me.TabPageMyNotes1.ResumeLayout(False)
        Me.TabPageFields1.ResumeLayout(False)
        Me.TabPageFolders1.ResumeLayout(False)
        Me.TabPageCats1.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents cmdInsertPhraseNotes1 As System.Windows.Forms.Button
    Private WithEvents cmdTime1 As System.Windows.Forms.Button
    Private WithEvents cmdDate1 As System.Windows.Forms.Button
    Private WithEvents lblPriNotes1 As System.Windows.Forms.Label
	Private WithEvents lblPriNotes As System.Windows.Forms.Label
	Private WithEvents panelMyNotes As System.Windows.Forms.Panel
    Private WithEvents cmdInsertPhraseNotes0 As System.Windows.Forms.Button
    Private WithEvents cmdTime0 As System.Windows.Forms.Button
    Private WithEvents cmdDate0 As System.Windows.Forms.Button
    Private WithEvents lblNotes1 As System.Windows.Forms.Label
    Private WithEvents lblNotes2 As System.Windows.Forms.Label
    Private WithEvents panelNotes As System.Windows.Forms.Panel
    Private WithEvents rbCats1 As QUAVABEX.CYVEVEXControls.cyvevexTreeViewCatsNet2
    Private WithEvents cmdModifyCat As QUAVABEX.rbButtonThin
    Private WithEvents lblCat1 As System.Windows.Forms.Label
    Private WithEvents lblCat2 As System.Windows.Forms.Label
    Private WithEvents panelCategories As System.Windows.Forms.Panel
    Private WithEvents cmdReviewPanel As QUAVABEX.rbButtonThin
    Private WithEvents conCustom As QUAVABEX.apiContactCustomThin
    Private WithEvents cmdClearPanel As QUAVABEX.rbButtonThin
    Private WithEvents lblCustom As System.Windows.Forms.Label
    Private WithEvents panelFields As System.Windows.Forms.Panel
    Private WithEvents lstDrop As System.Windows.Forms.ListBox
    Private WithEvents rbFolders1 As QUAVABEX.CYVEVEXControls.cyvevexTreeViewFoldersNet
    Private WithEvents cmdModifyFolders As QUAVABEX.rbButtonThin
    Private WithEvents lblFolders2 As System.Windows.Forms.Label
    Private WithEvents lblFolders1 As System.Windows.Forms.Label
    Private WithEvents panelFolders As System.Windows.Forms.Panel
    Private WithEvents chkDisableAutotext As System.Windows.Forms.CheckBox
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents cmdSave As System.Windows.Forms.Button
    Private WithEvents cmdNext As System.Windows.Forms.Button
    Private WithEvents cmdPrev As System.Windows.Forms.Button
    Private WithEvents conEdit As QUAVABEX.apiContactEdit
    Private WithEvents lblReadOnlyAll As System.Windows.Forms.Label
    Private WithEvents TabControl1 As System.Windows.Forms.TabControl
    Private WithEvents TabPageNotes1 As System.Windows.Forms.TabPage
    Private WithEvents TabPageMyNotes1 As System.Windows.Forms.TabPage
    Private WithEvents TabPageFields1 As System.Windows.Forms.TabPage
    Private WithEvents TabPageFolders1 As System.Windows.Forms.TabPage
    Private WithEvents TabPageCats1 As System.Windows.Forms.TabPage
    Private WithEvents TabControl2 As System.Windows.Forms.TabControl
    Private WithEvents TabPageNotes2 As System.Windows.Forms.TabPage
    Private WithEvents TabPageMyNotes2 As System.Windows.Forms.TabPage
    Private WithEvents TabPageFields2 As System.Windows.Forms.TabPage
    Private WithEvents TabPageFolders2 As System.Windows.Forms.TabPage
    Private WithEvents TabPageCats2 As System.Windows.Forms.TabPage
    Private WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Private WithEvents chkSpellCheck0 As System.Windows.Forms.CheckBox
    Private WithEvents chkSpellCheck1 As System.Windows.Forms.CheckBox
    Private WithEvents panelFields2 As System.Windows.Forms.Panel
    Private WithEvents panelNotes0 As System.Windows.Forms.Panel
    Private WithEvents panelNotes1 As System.Windows.Forms.Panel
    Friend WithEvents btnFindOn0 As System.Windows.Forms.Button
    Friend WithEvents panelFind0 As System.Windows.Forms.Panel
    Friend WithEvents lblFind0 As System.Windows.Forms.Label
    Friend WithEvents btnFind0 As System.Windows.Forms.Button
    Friend WithEvents txtFind0 As System.Windows.Forms.TextBox
    Friend WithEvents btnFindOff0 As System.Windows.Forms.Button
    Friend WithEvents panelFind1 As System.Windows.Forms.Panel
    Friend WithEvents btnFindOff1 As System.Windows.Forms.Button
    Friend WithEvents lblFind1 As System.Windows.Forms.Label
    Friend WithEvents btnFind1 As System.Windows.Forms.Button
    Friend WithEvents txtFind1 As System.Windows.Forms.TextBox
    Friend WithEvents btnFindOn1 As System.Windows.Forms.Button
End Class
End Namespace
