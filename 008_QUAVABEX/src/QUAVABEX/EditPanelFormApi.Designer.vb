Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditPanelFormApi
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Private WithEvents cmdMoveFieldDown As System.Windows.Forms.Button
	Private WithEvents cmdMoveFieldUp As System.Windows.Forms.Button
	Private WithEvents cmdRemoveField As System.Windows.Forms.Button
	Private WithEvents cmdAddField As System.Windows.Forms.Button
	Private WithEvents lstFields As System.Windows.Forms.ListBox
	Private WithEvents Label4 As System.Windows.Forms.Label
	Private WithEvents Label3 As System.Windows.Forms.Label
	Private WithEvents cmdEditName As System.Windows.Forms.Button
	Private WithEvents chkInactive As System.Windows.Forms.CheckBox
	Private WithEvents lblInactiveDate As System.Windows.Forms.Label
	Private WithEvents lblInactiveDate2 As System.Windows.Forms.Label
	Private WithEvents lblInactive As System.Windows.Forms.Label
	Private WithEvents lblCreateDate As System.Windows.Forms.Label
	Private WithEvents lblEditDate As System.Windows.Forms.Label
	Private WithEvents lblCreateDate2 As System.Windows.Forms.Label
	Private WithEvents lblEditDate2 As System.Windows.Forms.Label
	Private WithEvents lblPanelName As System.Windows.Forms.Label
    Private WithEvents lstAccessUsers As CheckedListBox
    Private WithEvents fraAccessUsers As GroupBox
    Private WithEvents optAccess1 As RadioButton
    Private WithEvents optAccess0 As RadioButton
    Private WithEvents fraAccessLevel As GroupBox
    Private WithEvents Label2 As Label
    Private WithEvents Label1 As Label
    Private WithEvents cmdCancel As Button
    Private WithEvents cmdSave As Button
    Private WithEvents TabControl1 As TabControl
    Private WithEvents TabPage1 As TabPage
    Private WithEvents TabPage2 As TabPage
    Private WithEvents TabPage3 As TabPage
    Private WithEvents Panel1 As Panel
    'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cmdMoveFieldDown = New System.Windows.Forms.Button()
        Me.cmdMoveFieldUp = New System.Windows.Forms.Button()
        Me.cmdRemoveField = New System.Windows.Forms.Button()
        Me.cmdAddField = New System.Windows.Forms.Button()
        Me.lstFields = New System.Windows.Forms.ListBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdEditName = New System.Windows.Forms.Button()
        Me.chkInactive = New System.Windows.Forms.CheckBox()
        Me.lblInactiveDate = New System.Windows.Forms.Label()
        Me.lblInactiveDate2 = New System.Windows.Forms.Label()
        Me.lblInactive = New System.Windows.Forms.Label()
        Me.lblCreateDate = New System.Windows.Forms.Label()
        Me.lblEditDate = New System.Windows.Forms.Label()
        Me.lblCreateDate2 = New System.Windows.Forms.Label()
        Me.lblEditDate2 = New System.Windows.Forms.Label()
        Me.lblPanelName = New System.Windows.Forms.Label()
        Me.fraAccessUsers = New System.Windows.Forms.GroupBox()
        Me.lstAccessUsers = New System.Windows.Forms.CheckedListBox()
        Me.fraAccessLevel = New System.Windows.Forms.GroupBox()
        Me.optAccess1 = New System.Windows.Forms.RadioButton()
        Me.optAccess0 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.fraAccessUsers.SuspendLayout()
        Me.fraAccessLevel.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdMoveFieldDown
        '
        Me.cmdMoveFieldDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdMoveFieldDown.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMoveFieldDown.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMoveFieldDown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMoveFieldDown.Location = New System.Drawing.Point(335, 209)
        Me.cmdMoveFieldDown.Name = "cmdMoveFieldDown"
        Me.cmdMoveFieldDown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMoveFieldDown.Size = New System.Drawing.Size(89, 33)
        Me.cmdMoveFieldDown.TabIndex = 33
        Me.cmdMoveFieldDown.Text = "Move &Down"
        Me.cmdMoveFieldDown.UseVisualStyleBackColor = True
        '
        'cmdMoveFieldUp
        '
        Me.cmdMoveFieldUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdMoveFieldUp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMoveFieldUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMoveFieldUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMoveFieldUp.Location = New System.Drawing.Point(335, 169)
        Me.cmdMoveFieldUp.Name = "cmdMoveFieldUp"
        Me.cmdMoveFieldUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMoveFieldUp.Size = New System.Drawing.Size(89, 33)
        Me.cmdMoveFieldUp.TabIndex = 32
        Me.cmdMoveFieldUp.Text = "Move &Up"
        Me.cmdMoveFieldUp.UseVisualStyleBackColor = True
        '
        'cmdRemoveField
        '
        Me.cmdRemoveField.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRemoveField.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemoveField.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemoveField.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemoveField.Location = New System.Drawing.Point(335, 129)
        Me.cmdRemoveField.Name = "cmdRemoveField"
        Me.cmdRemoveField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemoveField.Size = New System.Drawing.Size(89, 33)
        Me.cmdRemoveField.TabIndex = 31
        Me.cmdRemoveField.Text = "&Remove"
        Me.cmdRemoveField.UseVisualStyleBackColor = True
        '
        'cmdAddField
        '
        Me.cmdAddField.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddField.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddField.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddField.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddField.Location = New System.Drawing.Point(335, 89)
        Me.cmdAddField.Name = "cmdAddField"
        Me.cmdAddField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddField.Size = New System.Drawing.Size(89, 33)
        Me.cmdAddField.TabIndex = 30
        Me.cmdAddField.Text = "&Add"
        Me.cmdAddField.UseVisualStyleBackColor = True
        '
        'lstFields
        '
        Me.lstFields.BackColor = System.Drawing.SystemColors.Window
        Me.lstFields.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstFields.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstFields.ItemHeight = 17
        Me.lstFields.Location = New System.Drawing.Point(0, 0)
        Me.lstFields.Name = "lstFields"
        Me.lstFields.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstFields.Size = New System.Drawing.Size(318, 276)
        Me.lstFields.TabIndex = 29
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(12, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(401, 59)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "Use the Add and Remove buttons to change the fields in the list below.  Use the M" & _
    "ove Up and Move Down buttons to change the field order."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(76, 17)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Panel Fields"
        '
        'cmdEditName
        '
        Me.cmdEditName.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEditName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEditName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditName.Location = New System.Drawing.Point(45, 12)
        Me.cmdEditName.Name = "cmdEditName"
        Me.cmdEditName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEditName.Size = New System.Drawing.Size(64, 33)
        Me.cmdEditName.TabIndex = 5
        Me.cmdEditName.Text = "&Edit"
        Me.cmdEditName.UseVisualStyleBackColor = True
        '
        'chkInactive
        '
        Me.chkInactive.AutoSize = True
        Me.chkInactive.BackColor = System.Drawing.Color.Transparent
        Me.chkInactive.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkInactive.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkInactive.Location = New System.Drawing.Point(23, 173)
        Me.chkInactive.Name = "chkInactive"
        Me.chkInactive.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkInactive.Size = New System.Drawing.Size(70, 21)
        Me.chkInactive.TabIndex = 16
        Me.chkInactive.Text = "Inactive"
        Me.chkInactive.UseVisualStyleBackColor = True
        '
        'lblInactiveDate
        '
        Me.lblInactiveDate.AutoSize = True
        Me.lblInactiveDate.BackColor = System.Drawing.Color.Transparent
        Me.lblInactiveDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInactiveDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblInactiveDate.Location = New System.Drawing.Point(161, 206)
        Me.lblInactiveDate.Name = "lblInactiveDate"
        Me.lblInactiveDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInactiveDate.Size = New System.Drawing.Size(53, 17)
        Me.lblInactiveDate.TabIndex = 38
        Me.lblInactiveDate.Text = "7/11/93"
        Me.lblInactiveDate.UseMnemonic = False
        Me.lblInactiveDate.Visible = False
        '
        'lblInactiveDate2
        '
        Me.lblInactiveDate2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInactiveDate2.BackColor = System.Drawing.Color.Transparent
        Me.lblInactiveDate2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInactiveDate2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInactiveDate2.Location = New System.Drawing.Point(15, 206)
        Me.lblInactiveDate2.Name = "lblInactiveDate2"
        Me.lblInactiveDate2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInactiveDate2.Size = New System.Drawing.Size(139, 22)
        Me.lblInactiveDate2.TabIndex = 37
        Me.lblInactiveDate2.Text = "Inactive"
        Me.lblInactiveDate2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblInactiveDate2.Visible = False
        '
        'lblInactive
        '
        Me.lblInactive.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInactive.AutoSize = True
        Me.lblInactive.BackColor = System.Drawing.Color.Transparent
        Me.lblInactive.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInactive.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInactive.Location = New System.Drawing.Point(42, 259)
        Me.lblInactive.Name = "lblInactive"
        Me.lblInactive.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInactive.Size = New System.Drawing.Size(228, 34)
        Me.lblInactive.TabIndex = 17
        Me.lblInactive.Text = "Inactive panels are effectively deleted." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Panels can't be deleted.)"
        '
        'lblCreateDate
        '
        Me.lblCreateDate.AutoSize = True
        Me.lblCreateDate.BackColor = System.Drawing.Color.Transparent
        Me.lblCreateDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreateDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCreateDate.Location = New System.Drawing.Point(161, 74)
        Me.lblCreateDate.Name = "lblCreateDate"
        Me.lblCreateDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreateDate.Size = New System.Drawing.Size(53, 17)
        Me.lblCreateDate.TabIndex = 15
        Me.lblCreateDate.Text = "7/11/93"
        Me.lblCreateDate.UseMnemonic = False
        '
        'lblEditDate
        '
        Me.lblEditDate.AutoSize = True
        Me.lblEditDate.BackColor = System.Drawing.Color.Transparent
        Me.lblEditDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEditDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblEditDate.Location = New System.Drawing.Point(161, 123)
        Me.lblEditDate.Name = "lblEditDate"
        Me.lblEditDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEditDate.Size = New System.Drawing.Size(53, 17)
        Me.lblEditDate.TabIndex = 14
        Me.lblEditDate.Text = "11/1/93"
        Me.lblEditDate.UseMnemonic = False
        '
        'lblCreateDate2
        '
        Me.lblCreateDate2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCreateDate2.BackColor = System.Drawing.Color.Transparent
        Me.lblCreateDate2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreateDate2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCreateDate2.Location = New System.Drawing.Point(15, 74)
        Me.lblCreateDate2.Name = "lblCreateDate2"
        Me.lblCreateDate2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreateDate2.Size = New System.Drawing.Size(139, 22)
        Me.lblCreateDate2.TabIndex = 13
        Me.lblCreateDate2.Text = "Created"
        Me.lblCreateDate2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblEditDate2
        '
        Me.lblEditDate2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEditDate2.BackColor = System.Drawing.Color.Transparent
        Me.lblEditDate2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEditDate2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEditDate2.Location = New System.Drawing.Point(15, 123)
        Me.lblEditDate2.Name = "lblEditDate2"
        Me.lblEditDate2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEditDate2.Size = New System.Drawing.Size(139, 22)
        Me.lblEditDate2.TabIndex = 12
        Me.lblEditDate2.Text = "Edited"
        Me.lblEditDate2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPanelName
        '
        Me.lblPanelName.BackColor = System.Drawing.Color.Transparent
        Me.lblPanelName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPanelName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPanelName.Location = New System.Drawing.Point(119, 12)
        Me.lblPanelName.Name = "lblPanelName"
        Me.lblPanelName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPanelName.Size = New System.Drawing.Size(307, 40)
        Me.lblPanelName.TabIndex = 4
        Me.lblPanelName.UseMnemonic = False
        '
        'fraAccessUsers
        '
        Me.fraAccessUsers.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraAccessUsers.BackColor = System.Drawing.Color.Transparent
        Me.fraAccessUsers.Controls.Add(Me.lstAccessUsers)
        Me.fraAccessUsers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAccessUsers.Location = New System.Drawing.Point(11, 151)
        Me.fraAccessUsers.Name = "fraAccessUsers"
        Me.fraAccessUsers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAccessUsers.Size = New System.Drawing.Size(447, 364)
        Me.fraAccessUsers.TabIndex = 23
        Me.fraAccessUsers.TabStop = False
        Me.fraAccessUsers.Text = "Users"
        '
        'lstAccessUsers
        '
        Me.lstAccessUsers.BackColor = System.Drawing.SystemColors.Window
        Me.lstAccessUsers.CheckOnClick = True
        Me.lstAccessUsers.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstAccessUsers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstAccessUsers.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstAccessUsers.Location = New System.Drawing.Point(3, 21)
        Me.lstAccessUsers.Name = "lstAccessUsers"
        Me.lstAccessUsers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstAccessUsers.Size = New System.Drawing.Size(441, 340)
        Me.lstAccessUsers.TabIndex = 24
        '
        'fraAccessLevel
        '
        Me.fraAccessLevel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraAccessLevel.BackColor = System.Drawing.Color.Transparent
        Me.fraAccessLevel.Controls.Add(Me.optAccess1)
        Me.fraAccessLevel.Controls.Add(Me.optAccess0)
        Me.fraAccessLevel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAccessLevel.Location = New System.Drawing.Point(11, 72)
        Me.fraAccessLevel.Name = "fraAccessLevel"
        Me.fraAccessLevel.Padding = New System.Windows.Forms.Padding(0)
        Me.fraAccessLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAccessLevel.Size = New System.Drawing.Size(447, 73)
        Me.fraAccessLevel.TabIndex = 20
        Me.fraAccessLevel.TabStop = False
        Me.fraAccessLevel.Text = "Access Level"
        '
        'optAccess1
        '
        Me.optAccess1.AutoSize = True
        Me.optAccess1.BackColor = System.Drawing.Color.Transparent
        Me.optAccess1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAccess1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAccess1.Location = New System.Drawing.Point(16, 44)
        Me.optAccess1.Name = "optAccess1"
        Me.optAccess1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAccess1.Size = New System.Drawing.Size(165, 21)
        Me.optAccess1.TabIndex = 22
        Me.optAccess1.TabStop = True
        Me.optAccess1.Text = "Only to the Users Below"
        Me.optAccess1.UseVisualStyleBackColor = True
        '
        'optAccess0
        '
        Me.optAccess0.AutoSize = True
        Me.optAccess0.BackColor = System.Drawing.Color.Transparent
        Me.optAccess0.Checked = True
        Me.optAccess0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAccess0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAccess0.Location = New System.Drawing.Point(16, 18)
        Me.optAccess0.Name = "optAccess0"
        Me.optAccess0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAccess0.Size = New System.Drawing.Size(77, 21)
        Me.optAccess0.TabIndex = 21
        Me.optAccess0.TabStop = True
        Me.optAccess0.Text = "All Users"
        Me.optAccess0.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(12, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(347, 41)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Use the settings below to limit which users have access to this panel."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(82, 17)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Panel Access"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(496, 48)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(496, 8)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(81, 33)
        Me.cmdSave.TabIndex = 6
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(482, 550)
        Me.TabControl1.TabIndex = 29
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cmdEditName)
        Me.TabPage1.Controls.Add(Me.chkInactive)
        Me.TabPage1.Controls.Add(Me.lblPanelName)
        Me.TabPage1.Controls.Add(Me.lblInactiveDate)
        Me.TabPage1.Controls.Add(Me.lblInactiveDate2)
        Me.TabPage1.Controls.Add(Me.lblInactive)
        Me.TabPage1.Controls.Add(Me.lblEditDate2)
        Me.TabPage1.Controls.Add(Me.lblCreateDate)
        Me.TabPage1.Controls.Add(Me.lblCreateDate2)
        Me.TabPage1.Controls.Add(Me.lblEditDate)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(474, 520)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Details"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.fraAccessUsers)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.fraAccessLevel)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(474, 520)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Access"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Panel1)
        Me.TabPage3.Controls.Add(Me.Label3)
        Me.TabPage3.Controls.Add(Me.cmdMoveFieldDown)
        Me.TabPage3.Controls.Add(Me.cmdMoveFieldUp)
        Me.TabPage3.Controls.Add(Me.cmdRemoveField)
        Me.TabPage3.Controls.Add(Me.cmdAddField)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(474, 520)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Fields"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.lstFields)
        Me.Panel1.Location = New System.Drawing.Point(11, 89)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(318, 276)
        Me.Panel1.TabIndex = 35
        '
        'EditPanelFormApi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(584, 561)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 450)
        Me.Name = "EditPanelFormApi"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Panel Properties"
        Me.fraAccessUsers.ResumeLayout(False)
        Me.fraAccessLevel.ResumeLayout(False)
        Me.fraAccessLevel.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
End Namespace
