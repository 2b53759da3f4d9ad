Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditCustomFieldForm
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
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
	Private WithEvents cmdEditName As System.Windows.Forms.Button
	Private WithEvents Label11 As System.Windows.Forms.Label
	Private WithEvents lblFieldType As System.Windows.Forms.Label
	Private WithEvents lblCreateDate As System.Windows.Forms.Label
	Private WithEvents lblEditDate As System.Windows.Forms.Label
	Private WithEvents lblCreateDate2 As System.Windows.Forms.Label
	Private WithEvents lblEditDate2 As System.Windows.Forms.Label
	Private WithEvents lblFieldName As System.Windows.Forms.Label
	Private WithEvents lstAccessUsers As System.Windows.Forms.CheckedListBox
	Private WithEvents fraAccessUsers As System.Windows.Forms.GroupBox
	Private WithEvents optAccess2 As System.Windows.Forms.RadioButton
	Private WithEvents optAccess1 As System.Windows.Forms.RadioButton
	Private WithEvents optAccess0 As System.Windows.Forms.RadioButton
	Private WithEvents fraAccessLevel As System.Windows.Forms.GroupBox
	Private WithEvents Label2 As System.Windows.Forms.Label
	Private WithEvents Label1 As System.Windows.Forms.Label
	Private WithEvents optTextFormat4 As System.Windows.Forms.RadioButton
	Private WithEvents optTextFormat3 As System.Windows.Forms.RadioButton
	Private WithEvents optTextFormat2 As System.Windows.Forms.RadioButton
	Private WithEvents optTextFormat1 As System.Windows.Forms.RadioButton
	Private WithEvents optTextFormat0 As System.Windows.Forms.RadioButton
	Private WithEvents Label7 As System.Windows.Forms.Label
	Private WithEvents Frame1 As System.Windows.Forms.GroupBox
	Private WithEvents Label6 As System.Windows.Forms.Label
	Private WithEvents Label5 As System.Windows.Forms.Label
	Private WithEvents TabControl1 As System.Windows.Forms.TabControl
	Private WithEvents TabPageDetails As System.Windows.Forms.TabPage
	Private WithEvents TabPageAccess As System.Windows.Forms.TabPage
	Private WithEvents TabPageTextFormat As System.Windows.Forms.TabPage
	Private WithEvents TabPageDropdown As System.Windows.Forms.TabPage
	Private WithEvents Label8 As System.Windows.Forms.Label
	Private WithEvents cmdDDDeleteAll As System.Windows.Forms.Button
	Private WithEvents Label9 As System.Windows.Forms.Label
	Private WithEvents cmdDDDelete As System.Windows.Forms.Button
	Private WithEvents lstDropdown As System.Windows.Forms.ListBox
	Private WithEvents cmdDDAdd As System.Windows.Forms.Button
	Private WithEvents cmdSave As System.Windows.Forms.Button
	Private WithEvents cmdCancel As System.Windows.Forms.Button
	Private WithEvents chkInactive As System.Windows.Forms.CheckBox
	Private WithEvents lblInactiveDate2 As System.Windows.Forms.Label
	Private WithEvents lblInactiveDate As System.Windows.Forms.Label
	Private WithEvents lblInactive As System.Windows.Forms.Label
	Private WithEvents Panel1 As System.Windows.Forms.Panel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditCustomFieldForm))
		Me.cmdEditName = New System.Windows.Forms.Button()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.lblFieldType = New System.Windows.Forms.Label()
		Me.lblCreateDate = New System.Windows.Forms.Label()
		Me.lblEditDate = New System.Windows.Forms.Label()
		Me.lblCreateDate2 = New System.Windows.Forms.Label()
		Me.lblEditDate2 = New System.Windows.Forms.Label()
		Me.lblFieldName = New System.Windows.Forms.Label()
		Me.fraAccessUsers = New System.Windows.Forms.GroupBox()
		Me.lstAccessUsers = New System.Windows.Forms.CheckedListBox()
		Me.fraAccessLevel = New System.Windows.Forms.GroupBox()
		Me.optAccess2 = New System.Windows.Forms.RadioButton()
		Me.optAccess1 = New System.Windows.Forms.RadioButton()
		Me.optAccess0 = New System.Windows.Forms.RadioButton()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.optTextFormat4 = New System.Windows.Forms.RadioButton()
		Me.optTextFormat3 = New System.Windows.Forms.RadioButton()
		Me.optTextFormat2 = New System.Windows.Forms.RadioButton()
		Me.optTextFormat1 = New System.Windows.Forms.RadioButton()
		Me.optTextFormat0 = New System.Windows.Forms.RadioButton()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.TabControl1 = New System.Windows.Forms.TabControl()
		Me.TabPageDetails = New System.Windows.Forms.TabPage()
		Me.chkInactive = New System.Windows.Forms.CheckBox()
		Me.lblInactiveDate2 = New System.Windows.Forms.Label()
		Me.lblInactiveDate = New System.Windows.Forms.Label()
		Me.lblInactive = New System.Windows.Forms.Label()
		Me.TabPageAccess = New System.Windows.Forms.TabPage()
		Me.TabPageTextFormat = New System.Windows.Forms.TabPage()
		Me.TabPageDropdown = New System.Windows.Forms.TabPage()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.lstDropdown = New System.Windows.Forms.ListBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.cmdDDDeleteAll = New System.Windows.Forms.Button()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.cmdDDDelete = New System.Windows.Forms.Button()
		Me.cmdDDAdd = New System.Windows.Forms.Button()
		Me.cmdSave = New System.Windows.Forms.Button()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.fraAccessUsers.SuspendLayout()
		Me.fraAccessLevel.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.TabControl1.SuspendLayout()
		Me.TabPageDetails.SuspendLayout()
		Me.TabPageAccess.SuspendLayout()
		Me.TabPageTextFormat.SuspendLayout()
		Me.TabPageDropdown.SuspendLayout()
		Me.Panel1.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdEditName
		'
		Me.cmdEditName.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEditName.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEditName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEditName.Location = New System.Drawing.Point(53, 15)
		Me.cmdEditName.Name = "cmdEditName"
		Me.cmdEditName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEditName.Size = New System.Drawing.Size(67, 33)
		Me.cmdEditName.TabIndex = 7
		Me.cmdEditName.Text = "&Edit"
		Me.cmdEditName.UseVisualStyleBackColor = True
		'
		'Label11
		'
		Me.Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label11.BackColor = System.Drawing.Color.Transparent
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(6, 76)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(113, 21)
		Me.Label11.TabIndex = 49
		Me.Label11.Text = "Type of Field"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblFieldType
		'
		Me.lblFieldType.AutoSize = True
		Me.lblFieldType.BackColor = System.Drawing.Color.Transparent
		Me.lblFieldType.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFieldType.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblFieldType.Location = New System.Drawing.Point(126, 76)
		Me.lblFieldType.Name = "lblFieldType"
		Me.lblFieldType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFieldType.Size = New System.Drawing.Size(33, 17)
		Me.lblFieldType.TabIndex = 48
		Me.lblFieldType.Text = "type"
		'
		'lblCreateDate
		'
		Me.lblCreateDate.AutoSize = True
		Me.lblCreateDate.BackColor = System.Drawing.Color.Transparent
		Me.lblCreateDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCreateDate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCreateDate.Location = New System.Drawing.Point(126, 152)
		Me.lblCreateDate.Name = "lblCreateDate"
		Me.lblCreateDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCreateDate.Size = New System.Drawing.Size(53, 17)
		Me.lblCreateDate.TabIndex = 17
		Me.lblCreateDate.Text = "7/11/93"
		Me.lblCreateDate.UseMnemonic = False
		'
		'lblEditDate
		'
		Me.lblEditDate.AutoSize = True
		Me.lblEditDate.BackColor = System.Drawing.Color.Transparent
		Me.lblEditDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEditDate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblEditDate.Location = New System.Drawing.Point(126, 108)
		Me.lblEditDate.Name = "lblEditDate"
		Me.lblEditDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEditDate.Size = New System.Drawing.Size(53, 17)
		Me.lblEditDate.TabIndex = 16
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
		Me.lblCreateDate2.Location = New System.Drawing.Point(22, 152)
		Me.lblCreateDate2.Name = "lblCreateDate2"
		Me.lblCreateDate2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCreateDate2.Size = New System.Drawing.Size(97, 21)
		Me.lblCreateDate2.TabIndex = 15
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
		Me.lblEditDate2.Location = New System.Drawing.Point(22, 108)
		Me.lblEditDate2.Name = "lblEditDate2"
		Me.lblEditDate2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEditDate2.Size = New System.Drawing.Size(97, 21)
		Me.lblEditDate2.TabIndex = 14
		Me.lblEditDate2.Text = "Edited"
		Me.lblEditDate2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblFieldName
		'
		Me.lblFieldName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblFieldName.BackColor = System.Drawing.Color.Transparent
		Me.lblFieldName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFieldName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFieldName.Location = New System.Drawing.Point(126, 15)
		Me.lblFieldName.Name = "lblFieldName"
		Me.lblFieldName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFieldName.Size = New System.Drawing.Size(326, 54)
		Me.lblFieldName.TabIndex = 6
		Me.lblFieldName.UseMnemonic = False
		'
		'fraAccessUsers
		'
		Me.fraAccessUsers.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.fraAccessUsers.BackColor = System.Drawing.Color.Transparent
		Me.fraAccessUsers.Controls.Add(Me.lstAccessUsers)
		Me.fraAccessUsers.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAccessUsers.Location = New System.Drawing.Point(8, 194)
		Me.fraAccessUsers.Name = "fraAccessUsers"
		Me.fraAccessUsers.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraAccessUsers.Size = New System.Drawing.Size(456, 315)
		Me.fraAccessUsers.TabIndex = 26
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
		Me.lstAccessUsers.Size = New System.Drawing.Size(450, 291)
		Me.lstAccessUsers.TabIndex = 27
		'
		'fraAccessLevel
		'
		Me.fraAccessLevel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.fraAccessLevel.BackColor = System.Drawing.Color.Transparent
		Me.fraAccessLevel.Controls.Add(Me.optAccess2)
		Me.fraAccessLevel.Controls.Add(Me.optAccess1)
		Me.fraAccessLevel.Controls.Add(Me.optAccess0)
		Me.fraAccessLevel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAccessLevel.Location = New System.Drawing.Point(8, 60)
		Me.fraAccessLevel.Name = "fraAccessLevel"
		Me.fraAccessLevel.Padding = New System.Windows.Forms.Padding(0)
		Me.fraAccessLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraAccessLevel.Size = New System.Drawing.Size(456, 128)
		Me.fraAccessLevel.TabIndex = 22
		Me.fraAccessLevel.TabStop = False
		Me.fraAccessLevel.Text = "Access Level"
		'
		'optAccess2
		'
		Me.optAccess2.AutoSize = True
		Me.optAccess2.BackColor = System.Drawing.Color.Transparent
		Me.optAccess2.Cursor = System.Windows.Forms.Cursors.Default
		Me.optAccess2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optAccess2.Location = New System.Drawing.Point(16, 97)
		Me.optAccess2.Name = "optAccess2"
		Me.optAccess2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optAccess2.Size = New System.Drawing.Size(277, 21)
		Me.optAccess2.TabIndex = 25
		Me.optAccess2.TabStop = True
		Me.optAccess2.Text = "Private: Full Access Only to the Users Below"
		Me.optAccess2.UseVisualStyleBackColor = False
		'
		'optAccess1
		'
		Me.optAccess1.AutoSize = True
		Me.optAccess1.BackColor = System.Drawing.Color.Transparent
		Me.optAccess1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optAccess1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optAccess1.Location = New System.Drawing.Point(16, 47)
		Me.optAccess1.Name = "optAccess1"
		Me.optAccess1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optAccess1.Size = New System.Drawing.Size(281, 38)
		Me.optAccess1.TabIndex = 24
		Me.optAccess1.TabStop = True
		Me.optAccess1.Text = "Partial: Read-only Access to All Users," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "with Full Access to the Users selected below"
		Me.optAccess1.UseVisualStyleBackColor = False
		'
		'optAccess0
		'
		Me.optAccess0.AutoSize = True
		Me.optAccess0.BackColor = System.Drawing.Color.Transparent
		Me.optAccess0.Checked = True
		Me.optAccess0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optAccess0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optAccess0.Location = New System.Drawing.Point(16, 19)
		Me.optAccess0.Name = "optAccess0"
		Me.optAccess0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optAccess0.Size = New System.Drawing.Size(185, 21)
		Me.optAccess0.TabIndex = 23
		Me.optAccess0.TabStop = True
		Me.optAccess0.Text = "Full: Full Access to All Users"
		Me.optAccess0.UseVisualStyleBackColor = False
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(8, 36)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(297, 17)
		Me.Label2.TabIndex = 21
		Me.Label2.Text = "Limit which users have access to this custom field."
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
		Me.Label1.Size = New System.Drawing.Size(78, 17)
		Me.Label1.TabIndex = 20
		Me.Label1.Text = "Field Access"
		'
		'Frame1
		'
		Me.Frame1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Frame1.BackColor = System.Drawing.Color.Transparent
		Me.Frame1.Controls.Add(Me.optTextFormat4)
		Me.Frame1.Controls.Add(Me.optTextFormat3)
		Me.Frame1.Controls.Add(Me.optTextFormat2)
		Me.Frame1.Controls.Add(Me.optTextFormat1)
		Me.Frame1.Controls.Add(Me.optTextFormat0)
		Me.Frame1.Controls.Add(Me.Label7)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(12, 121)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(447, 177)
		Me.Frame1.TabIndex = 34
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Text Format"
		'
		'optTextFormat4
		'
		Me.optTextFormat4.AutoSize = True
		Me.optTextFormat4.BackColor = System.Drawing.Color.Transparent
		Me.optTextFormat4.Cursor = System.Windows.Forms.Cursors.Default
		Me.optTextFormat4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTextFormat4.Location = New System.Drawing.Point(16, 120)
		Me.optTextFormat4.Name = "optTextFormat4"
		Me.optTextFormat4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optTextFormat4.Size = New System.Drawing.Size(105, 21)
		Me.optTextFormat4.TabIndex = 39
		Me.optTextFormat4.TabStop = True
		Me.optTextFormat4.Text = "Numeric Only"
		Me.optTextFormat4.UseVisualStyleBackColor = False
		'
		'optTextFormat3
		'
		Me.optTextFormat3.AutoSize = True
		Me.optTextFormat3.BackColor = System.Drawing.Color.Transparent
		Me.optTextFormat3.Cursor = System.Windows.Forms.Cursors.Default
		Me.optTextFormat3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTextFormat3.Location = New System.Drawing.Point(16, 96)
		Me.optTextFormat3.Name = "optTextFormat3"
		Me.optTextFormat3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optTextFormat3.Size = New System.Drawing.Size(230, 21)
		Me.optTextFormat3.TabIndex = 38
		Me.optTextFormat3.TabStop = True
		Me.optTextFormat3.Text = "Capitalize First Letter of Each Word"
		Me.optTextFormat3.UseVisualStyleBackColor = False
		'
		'optTextFormat2
		'
		Me.optTextFormat2.AutoSize = True
		Me.optTextFormat2.BackColor = System.Drawing.Color.Transparent
		Me.optTextFormat2.Cursor = System.Windows.Forms.Cursors.Default
		Me.optTextFormat2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTextFormat2.Location = New System.Drawing.Point(16, 72)
		Me.optTextFormat2.Name = "optTextFormat2"
		Me.optTextFormat2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optTextFormat2.Size = New System.Drawing.Size(111, 21)
		Me.optTextFormat2.TabIndex = 37
		Me.optTextFormat2.TabStop = True
		Me.optTextFormat2.Text = "All Lower Case"
		Me.optTextFormat2.UseVisualStyleBackColor = False
		'
		'optTextFormat1
		'
		Me.optTextFormat1.AutoSize = True
		Me.optTextFormat1.BackColor = System.Drawing.Color.Transparent
		Me.optTextFormat1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optTextFormat1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTextFormat1.Location = New System.Drawing.Point(16, 48)
		Me.optTextFormat1.Name = "optTextFormat1"
		Me.optTextFormat1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optTextFormat1.Size = New System.Drawing.Size(73, 21)
		Me.optTextFormat1.TabIndex = 36
		Me.optTextFormat1.TabStop = True
		Me.optTextFormat1.Text = "All Caps"
		Me.optTextFormat1.UseVisualStyleBackColor = False
		'
		'optTextFormat0
		'
		Me.optTextFormat0.AutoSize = True
		Me.optTextFormat0.BackColor = System.Drawing.Color.Transparent
		Me.optTextFormat0.Checked = True
		Me.optTextFormat0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optTextFormat0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTextFormat0.Location = New System.Drawing.Point(16, 24)
		Me.optTextFormat0.Name = "optTextFormat0"
		Me.optTextFormat0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optTextFormat0.Size = New System.Drawing.Size(153, 21)
		Me.optTextFormat0.TabIndex = 35
		Me.optTextFormat0.TabStop = True
		Me.optTextFormat0.Text = "No special formatting"
		Me.optTextFormat0.UseVisualStyleBackColor = False
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.Color.Transparent
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(32, 144)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(285, 17)
		Me.Label7.TabIndex = 40
		Me.Label7.Text = "Numeric keys include comma, dash and period."
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.Color.Transparent
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(9, 34)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(434, 68)
		Me.Label6.TabIndex = 33
		Me.Label6.Text = resources.GetString("Label6.Text")
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(8, 8)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(107, 17)
		Me.Label5.TabIndex = 32
		Me.Label5.Text = "Field Text Format"
		'
		'TabControl1
		'
		Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.TabControl1.Controls.Add(Me.TabPageDetails)
		Me.TabControl1.Controls.Add(Me.TabPageAccess)
		Me.TabControl1.Controls.Add(Me.TabPageTextFormat)
		Me.TabControl1.Controls.Add(Me.TabPageDropdown)
		Me.TabControl1.Location = New System.Drawing.Point(8, 8)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(480, 548)
		Me.TabControl1.TabIndex = 48
		'
		'TabPageDetails
		'
		Me.TabPageDetails.Controls.Add(Me.cmdEditName)
		Me.TabPageDetails.Controls.Add(Me.lblFieldName)
		Me.TabPageDetails.Controls.Add(Me.chkInactive)
		Me.TabPageDetails.Controls.Add(Me.lblInactiveDate2)
		Me.TabPageDetails.Controls.Add(Me.lblInactiveDate)
		Me.TabPageDetails.Controls.Add(Me.lblEditDate2)
		Me.TabPageDetails.Controls.Add(Me.Label11)
		Me.TabPageDetails.Controls.Add(Me.lblCreateDate2)
		Me.TabPageDetails.Controls.Add(Me.lblFieldType)
		Me.TabPageDetails.Controls.Add(Me.lblEditDate)
		Me.TabPageDetails.Controls.Add(Me.lblInactive)
		Me.TabPageDetails.Controls.Add(Me.lblCreateDate)
		Me.TabPageDetails.Location = New System.Drawing.Point(4, 26)
		Me.TabPageDetails.Name = "TabPageDetails"
		Me.TabPageDetails.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPageDetails.Size = New System.Drawing.Size(472, 518)
		Me.TabPageDetails.TabIndex = 0
		Me.TabPageDetails.Text = "Details"
		Me.TabPageDetails.UseVisualStyleBackColor = True
		'
		'chkInactive
		'
		Me.chkInactive.AutoSize = True
		Me.chkInactive.BackColor = System.Drawing.Color.Transparent
		Me.chkInactive.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkInactive.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkInactive.Location = New System.Drawing.Point(30, 194)
		Me.chkInactive.Name = "chkInactive"
		Me.chkInactive.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkInactive.Size = New System.Drawing.Size(70, 21)
		Me.chkInactive.TabIndex = 18
		Me.chkInactive.Text = "Inactive"
		Me.chkInactive.UseVisualStyleBackColor = False
		'
		'lblInactiveDate2
		'
		Me.lblInactiveDate2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblInactiveDate2.BackColor = System.Drawing.Color.Transparent
		Me.lblInactiveDate2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInactiveDate2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInactiveDate2.Location = New System.Drawing.Point(22, 225)
		Me.lblInactiveDate2.Name = "lblInactiveDate2"
		Me.lblInactiveDate2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInactiveDate2.Size = New System.Drawing.Size(97, 21)
		Me.lblInactiveDate2.TabIndex = 51
		Me.lblInactiveDate2.Text = "Inactive"
		Me.lblInactiveDate2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblInactiveDate2.Visible = False
		'
		'lblInactiveDate
		'
		Me.lblInactiveDate.AutoSize = True
		Me.lblInactiveDate.BackColor = System.Drawing.Color.Transparent
		Me.lblInactiveDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInactiveDate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblInactiveDate.Location = New System.Drawing.Point(126, 225)
		Me.lblInactiveDate.Name = "lblInactiveDate"
		Me.lblInactiveDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInactiveDate.Size = New System.Drawing.Size(53, 17)
		Me.lblInactiveDate.TabIndex = 50
		Me.lblInactiveDate.Text = "7/11/93"
		Me.lblInactiveDate.UseMnemonic = False
		Me.lblInactiveDate.Visible = False
		'
		'lblInactive
		'
		Me.lblInactive.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblInactive.AutoSize = True
		Me.lblInactive.BackColor = System.Drawing.Color.Transparent
		Me.lblInactive.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInactive.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInactive.Location = New System.Drawing.Point(50, 272)
		Me.lblInactive.Name = "lblInactive"
		Me.lblInactive.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInactive.Size = New System.Drawing.Size(221, 34)
		Me.lblInactive.TabIndex = 19
		Me.lblInactive.Text = "Inactive fields are effectively deleted." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Fields can't be deleted.)"
		'
		'TabPageAccess
		'
		Me.TabPageAccess.Controls.Add(Me.fraAccessUsers)
		Me.TabPageAccess.Controls.Add(Me.Label1)
		Me.TabPageAccess.Controls.Add(Me.fraAccessLevel)
		Me.TabPageAccess.Controls.Add(Me.Label2)
		Me.TabPageAccess.Location = New System.Drawing.Point(4, 26)
		Me.TabPageAccess.Name = "TabPageAccess"
		Me.TabPageAccess.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPageAccess.Size = New System.Drawing.Size(472, 518)
		Me.TabPageAccess.TabIndex = 1
		Me.TabPageAccess.Text = "Access"
		Me.TabPageAccess.UseVisualStyleBackColor = True
		'
		'TabPageTextFormat
		'
		Me.TabPageTextFormat.Controls.Add(Me.Frame1)
		Me.TabPageTextFormat.Controls.Add(Me.Label5)
		Me.TabPageTextFormat.Controls.Add(Me.Label6)
		Me.TabPageTextFormat.Location = New System.Drawing.Point(4, 26)
		Me.TabPageTextFormat.Name = "TabPageTextFormat"
		Me.TabPageTextFormat.Size = New System.Drawing.Size(472, 518)
		Me.TabPageTextFormat.TabIndex = 3
		Me.TabPageTextFormat.Text = "Text Format"
		Me.TabPageTextFormat.UseVisualStyleBackColor = True
		'
		'TabPageDropdown
		'
		Me.TabPageDropdown.Controls.Add(Me.Panel1)
		Me.TabPageDropdown.Controls.Add(Me.Label8)
		Me.TabPageDropdown.Controls.Add(Me.cmdDDDeleteAll)
		Me.TabPageDropdown.Controls.Add(Me.Label9)
		Me.TabPageDropdown.Controls.Add(Me.cmdDDDelete)
		Me.TabPageDropdown.Controls.Add(Me.cmdDDAdd)
		Me.TabPageDropdown.Location = New System.Drawing.Point(4, 26)
		Me.TabPageDropdown.Name = "TabPageDropdown"
		Me.TabPageDropdown.Size = New System.Drawing.Size(472, 518)
		Me.TabPageDropdown.TabIndex = 4
		Me.TabPageDropdown.Text = "Dropdown Text"
		Me.TabPageDropdown.UseVisualStyleBackColor = True
		'
		'Panel1
		'
		Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Panel1.Controls.Add(Me.lstDropdown)
		Me.Panel1.Location = New System.Drawing.Point(11, 76)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(340, 425)
		Me.Panel1.TabIndex = 55
		'
		'lstDropdown
		'
		Me.lstDropdown.BackColor = System.Drawing.SystemColors.Window
		Me.lstDropdown.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstDropdown.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lstDropdown.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstDropdown.ItemHeight = 17
		Me.lstDropdown.Location = New System.Drawing.Point(0, 0)
		Me.lstDropdown.Name = "lstDropdown"
		Me.lstDropdown.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstDropdown.Size = New System.Drawing.Size(340, 425)
		Me.lstDropdown.Sorted = True
		Me.lstDropdown.TabIndex = 43
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.Color.Transparent
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(8, 8)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(120, 17)
		Me.Label8.TabIndex = 41
		Me.Label8.Text = "Dropdown Text List"
		'
		'cmdDDDeleteAll
		'
		Me.cmdDDDeleteAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdDDDeleteAll.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDDDeleteAll.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDDDeleteAll.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDDDeleteAll.Location = New System.Drawing.Point(362, 156)
		Me.cmdDDDeleteAll.Name = "cmdDDDeleteAll"
		Me.cmdDDDeleteAll.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDDDeleteAll.Size = New System.Drawing.Size(97, 33)
		Me.cmdDDDeleteAll.TabIndex = 46
		Me.cmdDDDeleteAll.Text = "D&elete All"
		Me.cmdDDDeleteAll.UseVisualStyleBackColor = True
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.Color.Transparent
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(8, 32)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(380, 34)
		Me.Label9.TabIndex = 42
		Me.Label9.Text = "A Dropdown List is a set of predefined values available to users" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when editing this field."
		'
		'cmdDDDelete
		'
		Me.cmdDDDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdDDDelete.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDDDelete.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDDDelete.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDDDelete.Location = New System.Drawing.Point(362, 116)
		Me.cmdDDDelete.Name = "cmdDDDelete"
		Me.cmdDDDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDDDelete.Size = New System.Drawing.Size(97, 33)
		Me.cmdDDDelete.TabIndex = 45
		Me.cmdDDDelete.Text = "&Delete"
		Me.cmdDDDelete.UseVisualStyleBackColor = True
		'
		'cmdDDAdd
		'
		Me.cmdDDAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdDDAdd.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDDAdd.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDDAdd.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDDAdd.Location = New System.Drawing.Point(362, 76)
		Me.cmdDDAdd.Name = "cmdDDAdd"
		Me.cmdDDAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDDAdd.Size = New System.Drawing.Size(97, 33)
		Me.cmdDDAdd.TabIndex = 44
		Me.cmdDDAdd.Text = "&Add"
		Me.cmdDDAdd.UseVisualStyleBackColor = True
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
		Me.cmdSave.TabIndex = 8
		Me.cmdSave.Text = "&Save"
		Me.cmdSave.UseVisualStyleBackColor = True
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
		Me.cmdCancel.TabIndex = 9
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = True
		'
		'EditCustomFieldForm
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
		Me.Name = "EditCustomFieldForm"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Custom Field Properties"
		Me.fraAccessUsers.ResumeLayout(False)
		Me.fraAccessLevel.ResumeLayout(False)
		Me.fraAccessLevel.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.TabControl1.ResumeLayout(False)
		Me.TabPageDetails.ResumeLayout(False)
		Me.TabPageDetails.PerformLayout()
		Me.TabPageAccess.ResumeLayout(False)
		Me.TabPageAccess.PerformLayout()
		Me.TabPageTextFormat.ResumeLayout(False)
		Me.TabPageTextFormat.PerformLayout()
		Me.TabPageDropdown.ResumeLayout(False)
		Me.TabPageDropdown.PerformLayout()
		Me.Panel1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
End Namespace
