Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalEditTaskForm
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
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
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.lblSubject = New System.Windows.Forms.Label()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.panelComment = New System.Windows.Forms.Panel()
        Me.cboSubPriority = New System.Windows.Forms.ComboBox()
        Me.cboPriority = New System.Windows.Forms.ComboBox()
        Me.btnDueDate = New System.Windows.Forms.Button()
        Me.dtpDueDate = New System.Windows.Forms.DateTimePicker()
        Me.btnStartDate = New System.Windows.Forms.Button()
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker()
        Me.lblStartDate = New System.Windows.Forms.Label()
        Me.chkDueDate = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabAssignedTo = New System.Windows.Forms.TabPage()
        Me.txtAssign = New System.Windows.Forms.TextBox()
        Me.chkIsPrivate = New System.Windows.Forms.CheckBox()
        Me.cmdAssign = New System.Windows.Forms.Button()
        Me.TabReminders = New System.Windows.Forms.TabPage()
        Me.txtReminders = New System.Windows.Forms.TextBox()
        Me.btnReminders = New System.Windows.Forms.Button()
        Me.TabContacts = New System.Windows.Forms.TabPage()
        Me.txtContacts = New System.Windows.Forms.TextBox()
        Me.cmdEditContacts = New System.Windows.Forms.Button()
        Me.TabCats = New System.Windows.Forms.TabPage()
        Me.txtCats = New System.Windows.Forms.TextBox()
        Me.cmdEditCats = New System.Windows.Forms.Button()
        Me.cboStatus = New System.Windows.Forms.ComboBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.lblDirections = New System.Windows.Forms.Label()
        Me.dtpCompleteDate = New System.Windows.Forms.DateTimePicker()
        Me.btnCompleteDate = New System.Windows.Forms.Button()
        Me.txtNoDueDate = New System.Windows.Forms.TextBox()
        Me.panelComment.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabAssignedTo.SuspendLayout()
        Me.TabReminders.SuspendLayout()
        Me.TabContacts.SuspendLayout()
        Me.TabCats.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(576, 48)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(100, 35)
        Me.cmdCancel.TabIndex = 31
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(576, 8)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(100, 35)
        Me.cmdOK.TabIndex = 30
        Me.cmdOK.Text = "&Save"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'txtComment
        '
        Me.txtComment.AcceptsReturn = True
        Me.txtComment.BackColor = System.Drawing.SystemColors.Window
        Me.txtComment.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtComment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtComment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtComment.Location = New System.Drawing.Point(0, 0)
        Me.txtComment.MaxLength = 5999
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComment.Size = New System.Drawing.Size(465, 109)
        Me.txtComment.TabIndex = 6
        '
        'txtSubject
        '
        Me.txtSubject.AcceptsReturn = True
        Me.txtSubject.BackColor = System.Drawing.SystemColors.Window
        Me.txtSubject.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSubject.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSubject.Location = New System.Drawing.Point(96, 8)
        Me.txtSubject.MaxLength = 250
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSubject.Size = New System.Drawing.Size(465, 25)
        Me.txtSubject.TabIndex = 2
        '
        'lblSubject
        '
        Me.lblSubject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSubject.BackColor = System.Drawing.SystemColors.Control
        Me.lblSubject.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSubject.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSubject.Location = New System.Drawing.Point(0, 11)
        Me.lblSubject.Name = "lblSubject"
        Me.lblSubject.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSubject.Size = New System.Drawing.Size(98, 25)
        Me.lblSubject.TabIndex = 1
        Me.lblSubject.Text = "S&ubject"
        Me.lblSubject.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblComment
        '
        Me.lblComment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblComment.BackColor = System.Drawing.SystemColors.Control
        Me.lblComment.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblComment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComment.Location = New System.Drawing.Point(0, 43)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblComment.Size = New System.Drawing.Size(98, 25)
        Me.lblComment.TabIndex = 5
        Me.lblComment.Text = "&Comment"
        Me.lblComment.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'panelComment
        '
        Me.panelComment.Controls.Add(Me.txtComment)
        Me.panelComment.Location = New System.Drawing.Point(96, 40)
        Me.panelComment.Name = "panelComment"
        Me.panelComment.Size = New System.Drawing.Size(465, 109)
        Me.panelComment.TabIndex = 6
        '
        'cboSubPriority
        '
        Me.cboSubPriority.BackColor = System.Drawing.SystemColors.Window
        Me.cboSubPriority.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSubPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSubPriority.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboSubPriority.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSubPriority.Location = New System.Drawing.Point(472, 230)
        Me.cboSubPriority.Name = "cboSubPriority"
        Me.cboSubPriority.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSubPriority.Size = New System.Drawing.Size(89, 25)
        Me.cboSubPriority.TabIndex = 103
        '
        'cboPriority
        '
        Me.cboPriority.BackColor = System.Drawing.SystemColors.Window
        Me.cboPriority.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPriority.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboPriority.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPriority.Location = New System.Drawing.Point(358, 230)
        Me.cboPriority.Name = "cboPriority"
        Me.cboPriority.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPriority.Size = New System.Drawing.Size(108, 25)
        Me.cboPriority.TabIndex = 102
        '
        'btnDueDate
        '
        Me.btnDueDate.BackgroundImage = My.Resources.Resources.datepicker
        Me.btnDueDate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDueDate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDueDate.Location = New System.Drawing.Point(295, 231)
        Me.btnDueDate.Name = "btnDueDate"
        Me.btnDueDate.Size = New System.Drawing.Size(27, 25)
        Me.btnDueDate.TabIndex = 101
        Me.btnDueDate.UseVisualStyleBackColor = True
        '
        'dtpDueDate
        '
        Me.dtpDueDate.CalendarFont = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDueDate.CustomFormat = "ddd MMMM d, yyyy"
        Me.dtpDueDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDueDate.Location = New System.Drawing.Point(96, 231)
        Me.dtpDueDate.Name = "dtpDueDate"
        Me.dtpDueDate.ShowUpDown = True
        Me.dtpDueDate.Size = New System.Drawing.Size(200, 25)
        Me.dtpDueDate.TabIndex = 100
        '
        'btnStartDate
        '
        Me.btnStartDate.BackgroundImage = My.Resources.Resources.datepicker
        Me.btnStartDate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnStartDate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStartDate.Location = New System.Drawing.Point(295, 199)
        Me.btnStartDate.Name = "btnStartDate"
        Me.btnStartDate.Size = New System.Drawing.Size(27, 25)
        Me.btnStartDate.TabIndex = 99
        Me.btnStartDate.UseVisualStyleBackColor = True
        '
        'dtpStartDate
        '
        Me.dtpStartDate.CalendarFont = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpStartDate.CustomFormat = "ddd MMMM d, yyyy"
        Me.dtpStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpStartDate.Location = New System.Drawing.Point(96, 199)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.ShowUpDown = True
        Me.dtpStartDate.Size = New System.Drawing.Size(200, 25)
        Me.dtpStartDate.TabIndex = 98
        '
        'lblStartDate
        '
        Me.lblStartDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblStartDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStartDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStartDate.Location = New System.Drawing.Point(0, 203)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStartDate.Size = New System.Drawing.Size(89, 25)
        Me.lblStartDate.TabIndex = 96
        Me.lblStartDate.Text = "Start Date"
        Me.lblStartDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkDueDate
        '
        Me.chkDueDate.AutoSize = True
        Me.chkDueDate.Location = New System.Drawing.Point(9, 234)
        Me.chkDueDate.Name = "chkDueDate"
        Me.chkDueDate.Size = New System.Drawing.Size(81, 21)
        Me.chkDueDate.TabIndex = 104
        Me.chkDueDate.Text = "Due Date"
        Me.chkDueDate.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(364, 203)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 17)
        Me.Label1.TabIndex = 105
        Me.Label1.Text = "Priority"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(477, 203)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 17)
        Me.Label2.TabIndex = 106
        Me.Label2.Text = "Sub priority"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabAssignedTo)
        Me.TabControl1.Controls.Add(Me.TabReminders)
        Me.TabControl1.Controls.Add(Me.TabContacts)
        Me.TabControl1.Controls.Add(Me.TabCats)
        Me.TabControl1.Location = New System.Drawing.Point(8, 311)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(668, 183)
        Me.TabControl1.TabIndex = 109
        '
        'TabAssignedTo
        '
        Me.TabAssignedTo.Controls.Add(Me.txtAssign)
        Me.TabAssignedTo.Controls.Add(Me.chkIsPrivate)
        Me.TabAssignedTo.Controls.Add(Me.cmdAssign)
        Me.TabAssignedTo.Location = New System.Drawing.Point(4, 26)
        Me.TabAssignedTo.Name = "TabAssignedTo"
        Me.TabAssignedTo.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAssignedTo.Size = New System.Drawing.Size(660, 153)
        Me.TabAssignedTo.TabIndex = 0
        Me.TabAssignedTo.Text = "Assigned To"
        Me.TabAssignedTo.UseVisualStyleBackColor = True
        '
        'txtAssign
        '
        Me.txtAssign.AcceptsReturn = True
        Me.txtAssign.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAssign.BackColor = System.Drawing.SystemColors.Window
        Me.txtAssign.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAssign.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAssign.Location = New System.Drawing.Point(8, 8)
        Me.txtAssign.MaxLength = 0
        Me.txtAssign.Multiline = True
        Me.txtAssign.Name = "txtAssign"
        Me.txtAssign.ReadOnly = True
        Me.txtAssign.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAssign.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAssign.Size = New System.Drawing.Size(521, 112)
        Me.txtAssign.TabIndex = 45
        '
        'chkIsPrivate
        '
        Me.chkIsPrivate.AutoSize = True
        Me.chkIsPrivate.BackColor = System.Drawing.Color.Transparent
        Me.chkIsPrivate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIsPrivate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIsPrivate.Location = New System.Drawing.Point(45, 126)
        Me.chkIsPrivate.Name = "chkIsPrivate"
        Me.chkIsPrivate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIsPrivate.Size = New System.Drawing.Size(309, 21)
        Me.chkIsPrivate.TabIndex = 23
        Me.chkIsPrivate.Text = "Is Private: can only be seen by the people above"
        Me.chkIsPrivate.UseVisualStyleBackColor = False
        '
        'cmdAssign
        '
        Me.cmdAssign.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAssign.Location = New System.Drawing.Point(551, 8)
        Me.cmdAssign.Name = "cmdAssign"
        Me.cmdAssign.Size = New System.Drawing.Size(100, 35)
        Me.cmdAssign.TabIndex = 44
        Me.cmdAssign.TabStop = False
        Me.cmdAssign.Text = "Reassign"
        Me.cmdAssign.UseVisualStyleBackColor = True
        '
        'TabReminders
        '
        Me.TabReminders.Controls.Add(Me.txtReminders)
        Me.TabReminders.Controls.Add(Me.btnReminders)
        Me.TabReminders.Location = New System.Drawing.Point(4, 26)
        Me.TabReminders.Name = "TabReminders"
        Me.TabReminders.Size = New System.Drawing.Size(660, 153)
        Me.TabReminders.TabIndex = 2
        Me.TabReminders.Text = "0 Reminders"
        Me.TabReminders.UseVisualStyleBackColor = True
        '
        'txtReminders
        '
        Me.txtReminders.AcceptsReturn = True
        Me.txtReminders.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtReminders.BackColor = System.Drawing.SystemColors.Window
        Me.txtReminders.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtReminders.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReminders.Location = New System.Drawing.Point(8, 8)
        Me.txtReminders.MaxLength = 0
        Me.txtReminders.Multiline = True
        Me.txtReminders.Name = "txtReminders"
        Me.txtReminders.ReadOnly = True
        Me.txtReminders.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReminders.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReminders.Size = New System.Drawing.Size(521, 136)
        Me.txtReminders.TabIndex = 98
        '
        'btnReminders
        '
        Me.btnReminders.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReminders.Location = New System.Drawing.Point(551, 8)
        Me.btnReminders.Name = "btnReminders"
        Me.btnReminders.Size = New System.Drawing.Size(100, 35)
        Me.btnReminders.TabIndex = 97
        Me.btnReminders.TabStop = False
        Me.btnReminders.Text = "Edit"
        Me.btnReminders.UseVisualStyleBackColor = True
        '
        'TabContacts
        '
        Me.TabContacts.Controls.Add(Me.txtContacts)
        Me.TabContacts.Controls.Add(Me.cmdEditContacts)
        Me.TabContacts.Location = New System.Drawing.Point(4, 26)
        Me.TabContacts.Name = "TabContacts"
        Me.TabContacts.Size = New System.Drawing.Size(660, 153)
        Me.TabContacts.TabIndex = 4
        Me.TabContacts.Text = "0 Contacts"
        Me.TabContacts.UseVisualStyleBackColor = True
        '
        'txtContacts
        '
        Me.txtContacts.AcceptsReturn = True
        Me.txtContacts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtContacts.BackColor = System.Drawing.SystemColors.Window
        Me.txtContacts.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContacts.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContacts.Location = New System.Drawing.Point(8, 8)
        Me.txtContacts.MaxLength = 0
        Me.txtContacts.Multiline = True
        Me.txtContacts.Name = "txtContacts"
        Me.txtContacts.ReadOnly = True
        Me.txtContacts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContacts.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtContacts.Size = New System.Drawing.Size(521, 136)
        Me.txtContacts.TabIndex = 22
        '
        'cmdEditContacts
        '
        Me.cmdEditContacts.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEditContacts.Location = New System.Drawing.Point(551, 8)
        Me.cmdEditContacts.Name = "cmdEditContacts"
        Me.cmdEditContacts.Size = New System.Drawing.Size(100, 35)
        Me.cmdEditContacts.TabIndex = 43
        Me.cmdEditContacts.TabStop = False
        Me.cmdEditContacts.Text = "Edit"
        Me.cmdEditContacts.UseVisualStyleBackColor = True
        '
        'TabCats
        '
        Me.TabCats.Controls.Add(Me.txtCats)
        Me.TabCats.Controls.Add(Me.cmdEditCats)
        Me.TabCats.Location = New System.Drawing.Point(4, 26)
        Me.TabCats.Name = "TabCats"
        Me.TabCats.Size = New System.Drawing.Size(660, 153)
        Me.TabCats.TabIndex = 3
        Me.TabCats.Text = "0 Categories"
        Me.TabCats.UseVisualStyleBackColor = True
        '
        'txtCats
        '
        Me.txtCats.AcceptsReturn = True
        Me.txtCats.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCats.BackColor = System.Drawing.SystemColors.Window
        Me.txtCats.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCats.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCats.Location = New System.Drawing.Point(8, 8)
        Me.txtCats.MaxLength = 0
        Me.txtCats.Multiline = True
        Me.txtCats.Name = "txtCats"
        Me.txtCats.ReadOnly = True
        Me.txtCats.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCats.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCats.Size = New System.Drawing.Size(521, 136)
        Me.txtCats.TabIndex = 97
        '
        'cmdEditCats
        '
        Me.cmdEditCats.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEditCats.Location = New System.Drawing.Point(551, 8)
        Me.cmdEditCats.Name = "cmdEditCats"
        Me.cmdEditCats.Size = New System.Drawing.Size(100, 35)
        Me.cmdEditCats.TabIndex = 50
        Me.cmdEditCats.TabStop = False
        Me.cmdEditCats.Text = "Edit"
        Me.cmdEditCats.UseVisualStyleBackColor = True
        '
        'cboStatus
        '
        Me.cboStatus.BackColor = System.Drawing.SystemColors.Window
        Me.cboStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboStatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboStatus.Location = New System.Drawing.Point(96, 269)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboStatus.Size = New System.Drawing.Size(226, 25)
        Me.cboStatus.TabIndex = 108
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.SystemColors.Control
        Me.lblStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStatus.Location = New System.Drawing.Point(7, 273)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatus.Size = New System.Drawing.Size(82, 25)
        Me.lblStatus.TabIndex = 107
        Me.lblStatus.Text = "Status"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(576, 115)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(100, 35)
        Me.cmdDelete.TabIndex = 110
        Me.cmdDelete.Text = "&Delete"
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'lblDirections
        '
        Me.lblDirections.AutoSize = True
        Me.lblDirections.BackColor = System.Drawing.SystemColors.Control
        Me.lblDirections.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDirections.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDirections.Location = New System.Drawing.Point(95, 165)
        Me.lblDirections.Name = "lblDirections"
        Me.lblDirections.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDirections.Size = New System.Drawing.Size(343, 17)
        Me.lblDirections.TabIndex = 111
        Me.lblDirections.Text = "(Tasks roll over to the next day until status is 'Complete.' )"
        '
        'dtpCompleteDate
        '
        Me.dtpCompleteDate.CalendarFont = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpCompleteDate.CustomFormat = "ddd MMMM d, yyyy"
        Me.dtpCompleteDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCompleteDate.Location = New System.Drawing.Point(334, 268)
        Me.dtpCompleteDate.Name = "dtpCompleteDate"
        Me.dtpCompleteDate.ShowUpDown = True
        Me.dtpCompleteDate.Size = New System.Drawing.Size(200, 25)
        Me.dtpCompleteDate.TabIndex = 113
        '
        'btnCompleteDate
        '
        Me.btnCompleteDate.BackgroundImage = My.Resources.Resources.datepicker
        Me.btnCompleteDate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCompleteDate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCompleteDate.Location = New System.Drawing.Point(533, 268)
        Me.btnCompleteDate.Name = "btnCompleteDate"
        Me.btnCompleteDate.Size = New System.Drawing.Size(27, 25)
        Me.btnCompleteDate.TabIndex = 114
        Me.btnCompleteDate.UseVisualStyleBackColor = True
        '
        'txtNoDueDate
        '
        Me.txtNoDueDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtNoDueDate.Location = New System.Drawing.Point(586, 203)
        Me.txtNoDueDate.Name = "txtNoDueDate"
        Me.txtNoDueDate.ReadOnly = True
        Me.txtNoDueDate.Size = New System.Drawing.Size(148, 25)
        Me.txtNoDueDate.TabIndex = 115
        Me.txtNoDueDate.Text = "No Due Date"
        Me.txtNoDueDate.Visible = False
        '
        'CalEditTaskForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(684, 500)
        Me.Controls.Add(Me.txtNoDueDate)
        Me.Controls.Add(Me.btnCompleteDate)
        Me.Controls.Add(Me.dtpCompleteDate)
        Me.Controls.Add(Me.lblDirections)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cboStatus)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkDueDate)
        Me.Controls.Add(Me.cboSubPriority)
        Me.Controls.Add(Me.cboPriority)
        Me.Controls.Add(Me.btnDueDate)
        Me.Controls.Add(Me.dtpDueDate)
        Me.Controls.Add(Me.btnStartDate)
        Me.Controls.Add(Me.dtpStartDate)
        Me.Controls.Add(Me.lblStartDate)
        Me.Controls.Add(Me.panelComment)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.txtSubject)
        Me.Controls.Add(Me.lblSubject)
        Me.Controls.Add(Me.lblComment)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CalEditTaskForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Task"
        Me.panelComment.ResumeLayout(False)
        Me.panelComment.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabAssignedTo.ResumeLayout(False)
        Me.TabAssignedTo.PerformLayout()
        Me.TabReminders.ResumeLayout(False)
        Me.TabReminders.PerformLayout()
        Me.TabContacts.ResumeLayout(False)
        Me.TabContacts.PerformLayout()
        Me.TabCats.ResumeLayout(False)
        Me.TabCats.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents cmdCancel As System.Windows.Forms.Button
	Private WithEvents cmdOK As System.Windows.Forms.Button
	Private WithEvents txtComment As System.Windows.Forms.TextBox
	Private WithEvents txtSubject As System.Windows.Forms.TextBox
	Private WithEvents lblSubject As System.Windows.Forms.Label
	Private WithEvents lblComment As System.Windows.Forms.Label
	Private WithEvents panelComment As System.Windows.Forms.Panel
	Private WithEvents cboSubPriority As System.Windows.Forms.ComboBox
	Private WithEvents cboPriority As System.Windows.Forms.ComboBox
	Friend WithEvents btnDueDate As System.Windows.Forms.Button
	Friend WithEvents dtpDueDate As System.Windows.Forms.DateTimePicker
	Friend WithEvents btnStartDate As System.Windows.Forms.Button
	Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker
	Private WithEvents lblStartDate As System.Windows.Forms.Label
	Friend WithEvents chkDueDate As System.Windows.Forms.CheckBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
	Friend WithEvents TabAssignedTo As System.Windows.Forms.TabPage
	Private WithEvents txtAssign As System.Windows.Forms.TextBox
	Private WithEvents chkIsPrivate As System.Windows.Forms.CheckBox
	Private WithEvents cmdAssign As System.Windows.Forms.Button
	Friend WithEvents TabReminders As System.Windows.Forms.TabPage
	Private WithEvents txtReminders As System.Windows.Forms.TextBox
	Private WithEvents btnReminders As System.Windows.Forms.Button
	Friend WithEvents TabContacts As System.Windows.Forms.TabPage
	Private WithEvents txtContacts As System.Windows.Forms.TextBox
	Private WithEvents cmdEditContacts As System.Windows.Forms.Button
	Friend WithEvents TabCats As System.Windows.Forms.TabPage
	Private WithEvents txtCats As System.Windows.Forms.TextBox
	Private WithEvents cmdEditCats As System.Windows.Forms.Button
	Private WithEvents cboStatus As System.Windows.Forms.ComboBox
	Private WithEvents lblStatus As System.Windows.Forms.Label
	Private WithEvents cmdDelete As System.Windows.Forms.Button
	Private WithEvents lblDirections As System.Windows.Forms.Label
	Friend WithEvents dtpCompleteDate As System.Windows.Forms.DateTimePicker
	Friend WithEvents btnCompleteDate As System.Windows.Forms.Button
    Friend WithEvents txtNoDueDate As TextBox
#End Region
End Class
End Namespace
