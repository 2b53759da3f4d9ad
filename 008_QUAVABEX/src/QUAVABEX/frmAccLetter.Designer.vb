Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccLetter
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkCopyToLog = New System.Windows.Forms.CheckBox()
        Me.cmdCopyFormatToLog = New System.Windows.Forms.Button()
        Me.cmdEditClosings = New System.Windows.Forms.Button()
        Me.cmdEditClosingNames = New System.Windows.Forms.Button()
        Me.cmdEditClosingPositions = New System.Windows.Forms.Button()
        Me.cmdEditContactNames = New System.Windows.Forms.Button()
        Me.cmdEditSalutations = New System.Windows.Forms.Button()
        Me.cmdEditRetAddr = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdDone = New System.Windows.Forms.Button()
        Me.TrackFrame = New System.Windows.Forms.GroupBox()
        Me.chkLogTrack = New System.Windows.Forms.CheckBox()
        Me.txtTrack = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.cmdClearEnc = New System.Windows.Forms.Button()
        Me.txtEnclosurePrefix = New System.Windows.Forms.TextBox()
        Me.txtEnclosure = New System.Windows.Forms.TextBox()
        Me.txtAttPrefix = New System.Windows.Forms.TextBox()
        Me.txtAtt = New System.Windows.Forms.TextBox()
        Me.txtCCPrefix = New System.Windows.Forms.TextBox()
        Me.txtCC = New System.Windows.Forms.TextBox()
        Me.txtSeparator = New System.Windows.Forms.TextBox()
        Me.txtInitials = New System.Windows.Forms.TextBox()
        Me.chkUseInitials = New System.Windows.Forms.CheckBox()
        Me.lblEnc = New System.Windows.Forms.Label()
        Me.lblSep = New System.Windows.Forms.Label()
        Me.lblAtt = New System.Windows.Forms.Label()
        Me.lblCC = New System.Windows.Forms.Label()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.cboClosingValue = New System.Windows.Forms.ComboBox()
        Me.cboClosingName = New System.Windows.Forms.ComboBox()
        Me.cboClosingPosition = New System.Windows.Forms.ComboBox()
        Me.lblClosing = New System.Windows.Forms.Label()
        Me.lblClosingName = New System.Windows.Forms.Label()
        Me.lblClosingPos = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.cboSalutation = New System.Windows.Forms.ComboBox()
        Me.cboContactName = New System.Windows.Forms.ComboBox()
        Me.cboDate = New System.Windows.Forms.ComboBox()
        Me.lblSalutation = New System.Windows.Forms.Label()
        Me.lblAddressee = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.chkUseBarCode = New System.Windows.Forms.CheckBox()
        Me.chkUsePostalReg = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.chkUseLetterHead = New System.Windows.Forms.CheckBox()
        Me.txtSkip = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.fraReturnAddress = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtReturnAddress = New System.Windows.Forms.TextBox()
        Me.chkUseReturnAddress = New System.Windows.Forms.CheckBox()
        Me.cboDocFormat = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblFormat = New System.Windows.Forms.Label()
        Me.TrackFrame.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.fraReturnAddress.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkCopyToLog
        '
        Me.chkCopyToLog.AutoSize = True
        Me.chkCopyToLog.BackColor = System.Drawing.SystemColors.Control
        Me.chkCopyToLog.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCopyToLog.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCopyToLog.Location = New System.Drawing.Point(192, 40)
        Me.chkCopyToLog.Name = "chkCopyToLog"
        Me.chkCopyToLog.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCopyToLog.Size = New System.Drawing.Size(134, 21)
        Me.chkCopyToLog.TabIndex = 57
        Me.chkCopyToLog.Text = "Copy to Track Log"
        Me.ToolTip1.SetToolTip(Me.chkCopyToLog, "Always copies the selected format name to the 'Document Tracking Log' section be" &
        "low")
        Me.chkCopyToLog.UseVisualStyleBackColor = False
        '
        'cmdCopyFormatToLog
        '
        Me.cmdCopyFormatToLog.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.cmdCopyFormatToLog.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdCopyFormatToLog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCopyFormatToLog.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCopyFormatToLog.Location = New System.Drawing.Point(181, 29)
        Me.cmdCopyFormatToLog.Name = "cmdCopyFormatToLog"
        Me.cmdCopyFormatToLog.Size = New System.Drawing.Size(100, 26)
        Me.cmdCopyFormatToLog.TabIndex = 53
        Me.cmdCopyFormatToLog.Text = "Copy Format"
        Me.ToolTip1.SetToolTip(Me.cmdCopyFormatToLog, "Set the Log text to the Format Name (from step 1)")
        Me.cmdCopyFormatToLog.UseVisualStyleBackColor = True
        '
        'cmdEditClosings
        '
        Me.cmdEditClosings.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.cmdEditClosings.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdEditClosings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEditClosings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditClosings.Location = New System.Drawing.Point(280, 20)
        Me.cmdEditClosings.Name = "cmdEditClosings"
        Me.cmdEditClosings.Size = New System.Drawing.Size(41, 25)
        Me.cmdEditClosings.TabIndex = 23
        Me.cmdEditClosings.Text = "Edit"
        Me.ToolTip1.SetToolTip(Me.cmdEditClosings, "Edit or Add to this List")
        Me.cmdEditClosings.UseVisualStyleBackColor = True
        '
        'cmdEditClosingNames
        '
        Me.cmdEditClosingNames.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.cmdEditClosingNames.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdEditClosingNames.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEditClosingNames.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditClosingNames.Location = New System.Drawing.Point(280, 49)
        Me.cmdEditClosingNames.Name = "cmdEditClosingNames"
        Me.cmdEditClosingNames.Size = New System.Drawing.Size(41, 25)
        Me.cmdEditClosingNames.TabIndex = 26
        Me.cmdEditClosingNames.Text = "Edit"
        Me.ToolTip1.SetToolTip(Me.cmdEditClosingNames, "Edit or Add to this List")
        Me.cmdEditClosingNames.UseVisualStyleBackColor = True
        '
        'cmdEditClosingPositions
        '
        Me.cmdEditClosingPositions.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.cmdEditClosingPositions.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdEditClosingPositions.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEditClosingPositions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditClosingPositions.Location = New System.Drawing.Point(280, 78)
        Me.cmdEditClosingPositions.Name = "cmdEditClosingPositions"
        Me.cmdEditClosingPositions.Size = New System.Drawing.Size(41, 25)
        Me.cmdEditClosingPositions.TabIndex = 29
        Me.cmdEditClosingPositions.Text = "Edit"
        Me.ToolTip1.SetToolTip(Me.cmdEditClosingPositions, "Edit or Add to this List")
        Me.cmdEditClosingPositions.UseVisualStyleBackColor = True
        '
        'cmdEditContactNames
        '
        Me.cmdEditContactNames.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.cmdEditContactNames.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdEditContactNames.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEditContactNames.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditContactNames.Location = New System.Drawing.Point(280, 49)
        Me.cmdEditContactNames.Name = "cmdEditContactNames"
        Me.cmdEditContactNames.Size = New System.Drawing.Size(41, 25)
        Me.cmdEditContactNames.TabIndex = 16
        Me.cmdEditContactNames.Text = "Edit"
        Me.ToolTip1.SetToolTip(Me.cmdEditContactNames, "Edit or Add to this List")
        Me.cmdEditContactNames.UseVisualStyleBackColor = True
        '
        'cmdEditSalutations
        '
        Me.cmdEditSalutations.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.cmdEditSalutations.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdEditSalutations.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEditSalutations.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditSalutations.Location = New System.Drawing.Point(280, 78)
        Me.cmdEditSalutations.Name = "cmdEditSalutations"
        Me.cmdEditSalutations.Size = New System.Drawing.Size(41, 25)
        Me.cmdEditSalutations.TabIndex = 19
        Me.cmdEditSalutations.Text = "Edit"
        Me.ToolTip1.SetToolTip(Me.cmdEditSalutations, "Edit or Add to this List")
        Me.cmdEditSalutations.UseVisualStyleBackColor = True
        '
        'cmdEditRetAddr
        '
        Me.cmdEditRetAddr.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.cmdEditRetAddr.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdEditRetAddr.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEditRetAddr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditRetAddr.Location = New System.Drawing.Point(280, 24)
        Me.cmdEditRetAddr.Name = "cmdEditRetAddr"
        Me.cmdEditRetAddr.Size = New System.Drawing.Size(41, 25)
        Me.cmdEditRetAddr.TabIndex = 10
        Me.cmdEditRetAddr.Text = "Edit"
        Me.ToolTip1.SetToolTip(Me.cmdEditRetAddr, "Edit Your Return Address")
        Me.cmdEditRetAddr.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(664, 48)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 56
        Me.cmdCancel.TabStop = False
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdDone
        '
        Me.cmdDone.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDone.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDone.Location = New System.Drawing.Point(664, 8)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDone.Size = New System.Drawing.Size(81, 33)
        Me.cmdDone.TabIndex = 55
        Me.cmdDone.TabStop = False
        Me.cmdDone.Text = "C&ontinue"
        Me.cmdDone.UseVisualStyleBackColor = True
        '
        'TrackFrame
        '
        Me.TrackFrame.BackColor = System.Drawing.SystemColors.Control
        Me.TrackFrame.Controls.Add(Me.cmdCopyFormatToLog)
        Me.TrackFrame.Controls.Add(Me.chkLogTrack)
        Me.TrackFrame.Controls.Add(Me.txtTrack)
        Me.TrackFrame.Controls.Add(Me.Label6)
        Me.TrackFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TrackFrame.Location = New System.Drawing.Point(352, 432)
        Me.TrackFrame.Name = "TrackFrame"
        Me.TrackFrame.Padding = New System.Windows.Forms.Padding(0)
        Me.TrackFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TrackFrame.Size = New System.Drawing.Size(297, 113)
        Me.TrackFrame.TabIndex = 50
        Me.TrackFrame.TabStop = False
        Me.TrackFrame.Text = " &8 - Document Tracking Log "
        '
        'chkLogTrack
        '
        Me.chkLogTrack.AutoSize = True
        Me.chkLogTrack.BackColor = System.Drawing.SystemColors.Control
        Me.chkLogTrack.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkLogTrack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLogTrack.Location = New System.Drawing.Point(24, 24)
        Me.chkLogTrack.Name = "chkLogTrack"
        Me.chkLogTrack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkLogTrack.Size = New System.Drawing.Size(144, 21)
        Me.chkLogTrack.TabIndex = 51
        Me.chkLogTrack.Text = "Add Log Text below"
        Me.chkLogTrack.UseVisualStyleBackColor = False
        '
        'txtTrack
        '
        Me.txtTrack.AcceptsReturn = True
        Me.txtTrack.BackColor = System.Drawing.SystemColors.Window
        Me.txtTrack.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTrack.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTrack.Location = New System.Drawing.Point(16, 56)
        Me.txtTrack.MaxLength = 0
        Me.txtTrack.Name = "txtTrack"
        Me.txtTrack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTrack.Size = New System.Drawing.Size(265, 25)
        Me.txtTrack.TabIndex = 52
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(40, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(210, 17)
        Me.Label6.TabIndex = 54
        Me.Label6.Text = "(adds to the Contact's Activity Log)"
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.cmdClearEnc)
        Me.Frame6.Controls.Add(Me.txtEnclosurePrefix)
        Me.Frame6.Controls.Add(Me.txtEnclosure)
        Me.Frame6.Controls.Add(Me.txtAttPrefix)
        Me.Frame6.Controls.Add(Me.txtAtt)
        Me.Frame6.Controls.Add(Me.txtCCPrefix)
        Me.Frame6.Controls.Add(Me.txtCC)
        Me.Frame6.Controls.Add(Me.txtSeparator)
        Me.Frame6.Controls.Add(Me.txtInitials)
        Me.Frame6.Controls.Add(Me.chkUseInitials)
        Me.Frame6.Controls.Add(Me.lblEnc)
        Me.Frame6.Controls.Add(Me.lblSep)
        Me.Frame6.Controls.Add(Me.lblAtt)
        Me.Frame6.Controls.Add(Me.lblCC)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(352, 40)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(297, 265)
        Me.Frame6.TabIndex = 30
        Me.Frame6.TabStop = False
        Me.Frame6.Text = " &6 - Postscripts "
        '
        'cmdClearEnc
        '
        Me.cmdClearEnc.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.cmdClearEnc.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdClearEnc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClearEnc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClearEnc.Location = New System.Drawing.Point(216, 120)
        Me.cmdClearEnc.Name = "cmdClearEnc"
        Me.cmdClearEnc.Size = New System.Drawing.Size(65, 26)
        Me.cmdClearEnc.TabIndex = 40
        Me.cmdClearEnc.Text = "Clear"
        Me.cmdClearEnc.UseVisualStyleBackColor = True
        '
        'txtEnclosurePrefix
        '
        Me.txtEnclosurePrefix.AcceptsReturn = True
        Me.txtEnclosurePrefix.BackColor = System.Drawing.SystemColors.Window
        Me.txtEnclosurePrefix.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEnclosurePrefix.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEnclosurePrefix.Location = New System.Drawing.Point(56, 35)
        Me.txtEnclosurePrefix.MaxLength = 0
        Me.txtEnclosurePrefix.Name = "txtEnclosurePrefix"
        Me.txtEnclosurePrefix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEnclosurePrefix.Size = New System.Drawing.Size(57, 25)
        Me.txtEnclosurePrefix.TabIndex = 32
        '
        'txtEnclosure
        '
        Me.txtEnclosure.AcceptsReturn = True
        Me.txtEnclosure.BackColor = System.Drawing.SystemColors.Window
        Me.txtEnclosure.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEnclosure.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEnclosure.Location = New System.Drawing.Point(115, 35)
        Me.txtEnclosure.MaxLength = 0
        Me.txtEnclosure.Name = "txtEnclosure"
        Me.txtEnclosure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEnclosure.Size = New System.Drawing.Size(167, 25)
        Me.txtEnclosure.TabIndex = 33
        '
        'txtAttPrefix
        '
        Me.txtAttPrefix.AcceptsReturn = True
        Me.txtAttPrefix.BackColor = System.Drawing.SystemColors.Window
        Me.txtAttPrefix.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAttPrefix.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAttPrefix.Location = New System.Drawing.Point(56, 64)
        Me.txtAttPrefix.MaxLength = 0
        Me.txtAttPrefix.Name = "txtAttPrefix"
        Me.txtAttPrefix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAttPrefix.Size = New System.Drawing.Size(57, 25)
        Me.txtAttPrefix.TabIndex = 35
        '
        'txtAtt
        '
        Me.txtAtt.AcceptsReturn = True
        Me.txtAtt.BackColor = System.Drawing.SystemColors.Window
        Me.txtAtt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAtt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAtt.Location = New System.Drawing.Point(115, 64)
        Me.txtAtt.MaxLength = 0
        Me.txtAtt.Name = "txtAtt"
        Me.txtAtt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAtt.Size = New System.Drawing.Size(167, 25)
        Me.txtAtt.TabIndex = 36
        '
        'txtCCPrefix
        '
        Me.txtCCPrefix.AcceptsReturn = True
        Me.txtCCPrefix.BackColor = System.Drawing.SystemColors.Window
        Me.txtCCPrefix.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCCPrefix.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCCPrefix.Location = New System.Drawing.Point(56, 93)
        Me.txtCCPrefix.MaxLength = 0
        Me.txtCCPrefix.Name = "txtCCPrefix"
        Me.txtCCPrefix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCCPrefix.Size = New System.Drawing.Size(57, 25)
        Me.txtCCPrefix.TabIndex = 38
        '
        'txtCC
        '
        Me.txtCC.AcceptsReturn = True
        Me.txtCC.BackColor = System.Drawing.SystemColors.Window
        Me.txtCC.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCC.Location = New System.Drawing.Point(115, 93)
        Me.txtCC.MaxLength = 0
        Me.txtCC.Name = "txtCC"
        Me.txtCC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCC.Size = New System.Drawing.Size(167, 25)
        Me.txtCC.TabIndex = 39
        '
        'txtSeparator
        '
        Me.txtSeparator.AcceptsReturn = True
        Me.txtSeparator.BackColor = System.Drawing.SystemColors.Window
        Me.txtSeparator.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSeparator.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSeparator.Location = New System.Drawing.Point(256, 168)
        Me.txtSeparator.MaxLength = 0
        Me.txtSeparator.Name = "txtSeparator"
        Me.txtSeparator.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSeparator.Size = New System.Drawing.Size(25, 25)
        Me.txtSeparator.TabIndex = 42
        Me.txtSeparator.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtInitials
        '
        Me.txtInitials.AcceptsReturn = True
        Me.txtInitials.BackColor = System.Drawing.SystemColors.Window
        Me.txtInitials.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInitials.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInitials.Location = New System.Drawing.Point(224, 216)
        Me.txtInitials.MaxLength = 0
        Me.txtInitials.Name = "txtInitials"
        Me.txtInitials.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInitials.Size = New System.Drawing.Size(57, 25)
        Me.txtInitials.TabIndex = 44
        '
        'chkUseInitials
        '
        Me.chkUseInitials.AutoSize = True
        Me.chkUseInitials.BackColor = System.Drawing.SystemColors.Control
        Me.chkUseInitials.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUseInitials.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUseInitials.Location = New System.Drawing.Point(63, 218)
        Me.chkUseInitials.Name = "chkUseInitials"
        Me.chkUseInitials.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUseInitials.Size = New System.Drawing.Size(152, 21)
        Me.chkUseInitials.TabIndex = 43
        Me.chkUseInitials.Text = "Author/Typist Initials: "
        Me.chkUseInitials.UseVisualStyleBackColor = False
        '
        'lblEnc
        '
        Me.lblEnc.AutoSize = True
        Me.lblEnc.BackColor = System.Drawing.Color.Transparent
        Me.lblEnc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEnc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblEnc.Location = New System.Drawing.Point(16, 38)
        Me.lblEnc.Name = "lblEnc"
        Me.lblEnc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEnc.Size = New System.Drawing.Size(31, 17)
        Me.lblEnc.TabIndex = 31
        Me.lblEnc.Text = "Enc."
        '
        'lblSep
        '
        Me.lblSep.AutoSize = True
        Me.lblSep.BackColor = System.Drawing.Color.Transparent
        Me.lblSep.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSep.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSep.Location = New System.Drawing.Point(48, 171)
        Me.lblSep.Name = "lblSep"
        Me.lblSep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSep.Size = New System.Drawing.Size(198, 17)
        Me.lblSep.TabIndex = 41
        Me.lblSep.Text = "Enc/Att/CC Separating character:"
        Me.lblSep.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAtt
        '
        Me.lblAtt.AutoSize = True
        Me.lblAtt.BackColor = System.Drawing.Color.Transparent
        Me.lblAtt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAtt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblAtt.Location = New System.Drawing.Point(15, 67)
        Me.lblAtt.Name = "lblAtt"
        Me.lblAtt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAtt.Size = New System.Drawing.Size(27, 17)
        Me.lblAtt.TabIndex = 34
        Me.lblAtt.Text = "Att."
        '
        'lblCC
        '
        Me.lblCC.AutoSize = True
        Me.lblCC.BackColor = System.Drawing.Color.Transparent
        Me.lblCC.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCC.Location = New System.Drawing.Point(15, 96)
        Me.lblCC.Name = "lblCC"
        Me.lblCC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCC.Size = New System.Drawing.Size(24, 17)
        Me.lblCC.TabIndex = 37
        Me.lblCC.Text = "CC"
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.cboClosingValue)
        Me.Frame5.Controls.Add(Me.cboClosingName)
        Me.Frame5.Controls.Add(Me.cboClosingPosition)
        Me.Frame5.Controls.Add(Me.cmdEditClosings)
        Me.Frame5.Controls.Add(Me.cmdEditClosingNames)
        Me.Frame5.Controls.Add(Me.cmdEditClosingPositions)
        Me.Frame5.Controls.Add(Me.lblClosing)
        Me.Frame5.Controls.Add(Me.lblClosingName)
        Me.Frame5.Controls.Add(Me.lblClosingPos)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(8, 432)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(333, 113)
        Me.Frame5.TabIndex = 20
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "&5 - Closings "
        '
        'cboClosingValue
        '
        Me.cboClosingValue.BackColor = System.Drawing.SystemColors.Window
        Me.cboClosingValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboClosingValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboClosingValue.Location = New System.Drawing.Point(104, 20)
        Me.cboClosingValue.Name = "cboClosingValue"
        Me.cboClosingValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboClosingValue.Size = New System.Drawing.Size(169, 25)
        Me.cboClosingValue.TabIndex = 22
        '
        'cboClosingName
        '
        Me.cboClosingName.BackColor = System.Drawing.SystemColors.Window
        Me.cboClosingName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboClosingName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboClosingName.Location = New System.Drawing.Point(104, 49)
        Me.cboClosingName.Name = "cboClosingName"
        Me.cboClosingName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboClosingName.Size = New System.Drawing.Size(169, 25)
        Me.cboClosingName.TabIndex = 25
        '
        'cboClosingPosition
        '
        Me.cboClosingPosition.BackColor = System.Drawing.SystemColors.Window
        Me.cboClosingPosition.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboClosingPosition.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboClosingPosition.Location = New System.Drawing.Point(104, 78)
        Me.cboClosingPosition.Name = "cboClosingPosition"
        Me.cboClosingPosition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboClosingPosition.Size = New System.Drawing.Size(169, 25)
        Me.cboClosingPosition.TabIndex = 28
        '
        'lblClosing
        '
        Me.lblClosing.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblClosing.AutoSize = True
        Me.lblClosing.BackColor = System.Drawing.Color.Transparent
        Me.lblClosing.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblClosing.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblClosing.Location = New System.Drawing.Point(16, 25)
        Me.lblClosing.Name = "lblClosing"
        Me.lblClosing.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblClosing.Size = New System.Drawing.Size(51, 17)
        Me.lblClosing.TabIndex = 21
        Me.lblClosing.Text = "Closing"
        '
        'lblClosingName
        '
        Me.lblClosingName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblClosingName.AutoSize = True
        Me.lblClosingName.BackColor = System.Drawing.Color.Transparent
        Me.lblClosingName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblClosingName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblClosingName.Location = New System.Drawing.Point(16, 52)
        Me.lblClosingName.Name = "lblClosingName"
        Me.lblClosingName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblClosingName.Size = New System.Drawing.Size(43, 17)
        Me.lblClosingName.TabIndex = 24
        Me.lblClosingName.Text = "Name"
        '
        'lblClosingPos
        '
        Me.lblClosingPos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblClosingPos.AutoSize = True
        Me.lblClosingPos.BackColor = System.Drawing.Color.Transparent
        Me.lblClosingPos.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblClosingPos.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblClosingPos.Location = New System.Drawing.Point(16, 82)
        Me.lblClosingPos.Name = "lblClosingPos"
        Me.lblClosingPos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblClosingPos.Size = New System.Drawing.Size(54, 17)
        Me.lblClosingPos.TabIndex = 27
        Me.lblClosingPos.Text = "Position"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.cmdEditContactNames)
        Me.Frame4.Controls.Add(Me.cboSalutation)
        Me.Frame4.Controls.Add(Me.cboContactName)
        Me.Frame4.Controls.Add(Me.cboDate)
        Me.Frame4.Controls.Add(Me.cmdEditSalutations)
        Me.Frame4.Controls.Add(Me.lblSalutation)
        Me.Frame4.Controls.Add(Me.lblAddressee)
        Me.Frame4.Controls.Add(Me.lblDate)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 312)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(333, 113)
        Me.Frame4.TabIndex = 11
        Me.Frame4.TabStop = False
        Me.Frame4.Text = " &4 - Headings "
        '
        'cboSalutation
        '
        Me.cboSalutation.BackColor = System.Drawing.SystemColors.Window
        Me.cboSalutation.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSalutation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSalutation.Location = New System.Drawing.Point(104, 78)
        Me.cboSalutation.Name = "cboSalutation"
        Me.cboSalutation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSalutation.Size = New System.Drawing.Size(169, 25)
        Me.cboSalutation.TabIndex = 18
        '
        'cboContactName
        '
        Me.cboContactName.BackColor = System.Drawing.SystemColors.Window
        Me.cboContactName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboContactName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboContactName.Location = New System.Drawing.Point(104, 49)
        Me.cboContactName.Name = "cboContactName"
        Me.cboContactName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboContactName.Size = New System.Drawing.Size(169, 25)
        Me.cboContactName.TabIndex = 15
        '
        'cboDate
        '
        Me.cboDate.BackColor = System.Drawing.SystemColors.Window
        Me.cboDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDate.Location = New System.Drawing.Point(104, 20)
        Me.cboDate.Name = "cboDate"
        Me.cboDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDate.Size = New System.Drawing.Size(169, 25)
        Me.cboDate.TabIndex = 13
        '
        'lblSalutation
        '
        Me.lblSalutation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSalutation.AutoSize = True
        Me.lblSalutation.BackColor = System.Drawing.Color.Transparent
        Me.lblSalutation.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSalutation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSalutation.Location = New System.Drawing.Point(16, 81)
        Me.lblSalutation.Name = "lblSalutation"
        Me.lblSalutation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSalutation.Size = New System.Drawing.Size(65, 17)
        Me.lblSalutation.TabIndex = 17
        Me.lblSalutation.Text = "Salutation"
        '
        'lblAddressee
        '
        Me.lblAddressee.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAddressee.AutoSize = True
        Me.lblAddressee.BackColor = System.Drawing.Color.Transparent
        Me.lblAddressee.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAddressee.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblAddressee.Location = New System.Drawing.Point(16, 52)
        Me.lblAddressee.Name = "lblAddressee"
        Me.lblAddressee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAddressee.Size = New System.Drawing.Size(70, 17)
        Me.lblAddressee.TabIndex = 14
        Me.lblAddressee.Text = "Addressee"
        '
        'lblDate
        '
        Me.lblDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDate.AutoSize = True
        Me.lblDate.BackColor = System.Drawing.Color.Transparent
        Me.lblDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDate.Location = New System.Drawing.Point(16, 23)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDate.Size = New System.Drawing.Size(35, 17)
        Me.lblDate.TabIndex = 12
        Me.lblDate.Text = "Date"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.chkUseBarCode)
        Me.Frame3.Controls.Add(Me.chkUsePostalReg)
        Me.Frame3.Controls.Add(Me.Label3)
        Me.Frame3.Controls.Add(Me.Label2)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(352, 312)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(297, 113)
        Me.Frame3.TabIndex = 45
        Me.Frame3.TabStop = False
        Me.Frame3.Text = " &7 - Printing Format Options "
        '
        'chkUseBarCode
        '
        Me.chkUseBarCode.AutoSize = True
        Me.chkUseBarCode.BackColor = System.Drawing.SystemColors.Control
        Me.chkUseBarCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUseBarCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUseBarCode.Location = New System.Drawing.Point(24, 68)
        Me.chkUseBarCode.Name = "chkUseBarCode"
        Me.chkUseBarCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUseBarCode.Size = New System.Drawing.Size(120, 21)
        Me.chkUseBarCode.TabIndex = 48
        Me.chkUseBarCode.Text = "Postal Barcodes"
        Me.chkUseBarCode.UseVisualStyleBackColor = False
        '
        'chkUsePostalReg
        '
        Me.chkUsePostalReg.AutoSize = True
        Me.chkUsePostalReg.BackColor = System.Drawing.SystemColors.Control
        Me.chkUsePostalReg.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUsePostalReg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUsePostalReg.Location = New System.Drawing.Point(24, 23)
        Me.chkUsePostalReg.Name = "chkUsePostalReg"
        Me.chkUsePostalReg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUsePostalReg.Size = New System.Drawing.Size(158, 21)
        Me.chkUsePostalReg.TabIndex = 46
        Me.chkUsePostalReg.Text = "per Postal Regulations"
        Me.chkUsePostalReg.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(42, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(177, 17)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "(all caps and no punctuation)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(42, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(235, 17)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "(not included on all document formats)"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.chkUseLetterHead)
        Me.Frame2.Controls.Add(Me.txtSkip)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 96)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(333, 81)
        Me.Frame2.TabIndex = 3
        Me.Frame2.TabStop = False
        Me.Frame2.Text = " &2 - Letterhead Options "
        '
        'chkUseLetterHead
        '
        Me.chkUseLetterHead.AutoSize = True
        Me.chkUseLetterHead.BackColor = System.Drawing.SystemColors.Control
        Me.chkUseLetterHead.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUseLetterHead.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUseLetterHead.Location = New System.Drawing.Point(24, 24)
        Me.chkUseLetterHead.Name = "chkUseLetterHead"
        Me.chkUseLetterHead.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUseLetterHead.Size = New System.Drawing.Size(237, 21)
        Me.chkUseLetterHead.TabIndex = 4
        Me.chkUseLetterHead.Text = "Using pre-printed letter head paper"
        Me.chkUseLetterHead.UseVisualStyleBackColor = False
        '
        'txtSkip
        '
        Me.txtSkip.AcceptsReturn = True
        Me.txtSkip.BackColor = System.Drawing.SystemColors.Window
        Me.txtSkip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSkip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSkip.Location = New System.Drawing.Point(240, 48)
        Me.txtSkip.MaxLength = 3
        Me.txtSkip.Name = "txtSkip"
        Me.txtSkip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSkip.Size = New System.Drawing.Size(41, 25)
        Me.txtSkip.TabIndex = 6
        Me.txtSkip.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(27, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(200, 17)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "# of lines to skip for letter head :"
        '
        'fraReturnAddress
        '
        Me.fraReturnAddress.BackColor = System.Drawing.SystemColors.Control
        Me.fraReturnAddress.Controls.Add(Me.Panel1)
        Me.fraReturnAddress.Controls.Add(Me.chkUseReturnAddress)
        Me.fraReturnAddress.Controls.Add(Me.cmdEditRetAddr)
        Me.fraReturnAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraReturnAddress.Location = New System.Drawing.Point(8, 184)
        Me.fraReturnAddress.Name = "fraReturnAddress"
        Me.fraReturnAddress.Padding = New System.Windows.Forms.Padding(0)
        Me.fraReturnAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraReturnAddress.Size = New System.Drawing.Size(333, 121)
        Me.fraReturnAddress.TabIndex = 7
        Me.fraReturnAddress.TabStop = False
        Me.fraReturnAddress.Text = " &3 - Print your Return Address "
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtReturnAddress)
        Me.Panel1.Location = New System.Drawing.Point(40, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(233, 89)
        Me.Panel1.TabIndex = 11
        '
        'txtReturnAddress
        '
        Me.txtReturnAddress.AcceptsReturn = True
        Me.txtReturnAddress.BackColor = System.Drawing.SystemColors.Window
        Me.txtReturnAddress.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtReturnAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtReturnAddress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReturnAddress.Location = New System.Drawing.Point(0, 0)
        Me.txtReturnAddress.MaxLength = 0
        Me.txtReturnAddress.Multiline = True
        Me.txtReturnAddress.Name = "txtReturnAddress"
        Me.txtReturnAddress.ReadOnly = True
        Me.txtReturnAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReturnAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReturnAddress.Size = New System.Drawing.Size(233, 89)
        Me.txtReturnAddress.TabIndex = 8
        '
        'chkUseReturnAddress
        '
        Me.chkUseReturnAddress.BackColor = System.Drawing.SystemColors.Control
        Me.chkUseReturnAddress.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUseReturnAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUseReturnAddress.Location = New System.Drawing.Point(16, 24)
        Me.chkUseReturnAddress.Name = "chkUseReturnAddress"
        Me.chkUseReturnAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUseReturnAddress.Size = New System.Drawing.Size(17, 17)
        Me.chkUseReturnAddress.TabIndex = 9
        Me.chkUseReturnAddress.UseVisualStyleBackColor = False
        '
        'cboDocFormat
        '
        Me.cboDocFormat.BackColor = System.Drawing.SystemColors.Window
        Me.cboDocFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDocFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDocFormat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDocFormat.Location = New System.Drawing.Point(8, 64)
        Me.cboDocFormat.Name = "cboDocFormat"
        Me.cboDocFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDocFormat.Size = New System.Drawing.Size(333, 25)
        Me.cboDocFormat.Sorted = True
        Me.cboDocFormat.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(151, 17)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Select the Letter Options"
        '
        'lblFormat
        '
        Me.lblFormat.AutoSize = True
        Me.lblFormat.BackColor = System.Drawing.Color.Transparent
        Me.lblFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFormat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFormat.Location = New System.Drawing.Point(16, 40)
        Me.lblFormat.Name = "lblFormat"
        Me.lblFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFormat.Size = New System.Drawing.Size(110, 17)
        Me.lblFormat.TabIndex = 1
        Me.lblFormat.Text = " &1 - Letter Format"
        '
        'frmAccLetter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(754, 554)
        Me.Controls.Add(Me.chkCopyToLog)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.TrackFrame)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.fraReturnAddress)
        Me.Controls.Add(Me.cboDocFormat)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblFormat)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(12, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAccLetter"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Letter"
        Me.TrackFrame.ResumeLayout(False)
        Me.TrackFrame.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.fraReturnAddress.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents chkCopyToLog As CheckBox
    Private WithEvents cmdCancel As Button
    Private WithEvents cmdDone As Button
    Private WithEvents cmdCopyFormatToLog As Button
    Private WithEvents chkLogTrack As CheckBox
    Private WithEvents txtTrack As TextBox
    Private WithEvents Label6 As Label
    Private WithEvents TrackFrame As GroupBox
    Private WithEvents cmdClearEnc As Button
    Private WithEvents txtEnclosurePrefix As TextBox
    Private WithEvents txtEnclosure As TextBox
    Private WithEvents txtAttPrefix As TextBox
    Private WithEvents txtAtt As TextBox
    Private WithEvents txtCCPrefix As TextBox
    Private WithEvents txtCC As TextBox
    Private WithEvents txtSeparator As TextBox
    Private WithEvents txtInitials As TextBox
    Private WithEvents chkUseInitials As CheckBox
    Private WithEvents lblEnc As Label
    Private WithEvents lblSep As Label
    Private WithEvents lblAtt As Label
    Private WithEvents lblCC As Label
    Private WithEvents Frame6 As GroupBox
    Private WithEvents cboClosingValue As ComboBox
    Private WithEvents cboClosingName As ComboBox
    Private WithEvents cboClosingPosition As ComboBox
    Private WithEvents cmdEditClosings As Button
    Private WithEvents cmdEditClosingNames As Button
    Private WithEvents cmdEditClosingPositions As Button
    Private WithEvents lblClosing As Label
    Private WithEvents lblClosingName As Label
    Private WithEvents lblClosingPos As Label
    Private WithEvents Frame5 As GroupBox
    Private WithEvents cmdEditContactNames As Button
    Private WithEvents cboSalutation As ComboBox
    Private WithEvents cboContactName As ComboBox
    Private WithEvents cboDate As ComboBox
    Private WithEvents cmdEditSalutations As Button
    Private WithEvents lblSalutation As Label
    Private WithEvents lblAddressee As Label
    Private WithEvents lblDate As Label
    Private WithEvents Frame4 As GroupBox
    Private WithEvents chkUseBarCode As CheckBox
    Private WithEvents chkUsePostalReg As CheckBox
    Private WithEvents Label3 As Label
    Private WithEvents Label2 As Label
    Private WithEvents Frame3 As GroupBox
    Private WithEvents chkUseLetterHead As CheckBox
    Private WithEvents txtSkip As TextBox
    Private WithEvents Label5 As Label
    Private WithEvents Frame2 As GroupBox
    Private WithEvents chkUseReturnAddress As CheckBox
    Private WithEvents txtReturnAddress As TextBox
    Private WithEvents cmdEditRetAddr As Button
    Private WithEvents fraReturnAddress As GroupBox
    Private WithEvents cboDocFormat As ComboBox
    Private WithEvents Label4 As Label
    Private WithEvents lblFormat As Label
    Private WithEvents Panel1 As Panel
#End Region
End Class
End Namespace
