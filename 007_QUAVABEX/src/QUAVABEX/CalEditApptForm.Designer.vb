Namespace QUAVABEX
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class CalEditApptForm
        Inherits System.Windows.Forms.Form

        'Form overrides dispose to clean up the component list.
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

        'Required by the Windows Form Designer
        Private components As System.ComponentModel.IContainer

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.cmdEditCats = New System.Windows.Forms.Button()
            Me.cmdEditContacts = New System.Windows.Forms.Button()
            Me.cmdAssign = New System.Windows.Forms.Button()
            Me.txtLocation = New System.Windows.Forms.TextBox()
            Me.cboStatus = New System.Windows.Forms.ComboBox()
            Me.cmdDelete = New System.Windows.Forms.Button()
            Me.chkIsPrivate = New System.Windows.Forms.CheckBox()
            Me.txtContacts = New System.Windows.Forms.TextBox()
            Me.cmdCancel = New System.Windows.Forms.Button()
            Me.cmdOK = New System.Windows.Forms.Button()
            Me.txtComment = New System.Windows.Forms.TextBox()
            Me.txtSubject = New System.Windows.Forms.TextBox()
            Me.lblLocation = New System.Windows.Forms.Label()
            Me.lblStatus = New System.Windows.Forms.Label()
            Me.lblSubject = New System.Windows.Forms.Label()
            Me.lblEndDate = New System.Windows.Forms.Label()
            Me.lblStartDate = New System.Windows.Forms.Label()
            Me.lblComment = New System.Windows.Forms.Label()
            Me.panelComment = New System.Windows.Forms.Panel()
            Me.cboEndMinute = New System.Windows.Forms.ComboBox()
            Me.cboEndHour = New System.Windows.Forms.ComboBox()
            Me.chkIsAllDay = New System.Windows.Forms.CheckBox()
            Me.cboStartMinute = New System.Windows.Forms.ComboBox()
            Me.cboStartHour = New System.Windows.Forms.ComboBox()
            Me.btnEndDate = New System.Windows.Forms.Button()
            Me.dtpEndDate = New System.Windows.Forms.DateTimePicker()
            Me.btnStartDate = New System.Windows.Forms.Button()
            Me.dtpStartDate = New System.Windows.Forms.DateTimePicker()
            Me.txtCats = New System.Windows.Forms.TextBox()
            Me.TabControl1 = New System.Windows.Forms.TabControl()
            Me.TabAssignedTo = New System.Windows.Forms.TabPage()
            Me.txtAssign = New System.Windows.Forms.TextBox()
            Me.TabRepeat = New System.Windows.Forms.TabPage()
            Me.btnRepeatEdit = New System.Windows.Forms.Button()
            Me.btnRepeat = New System.Windows.Forms.Button()
            Me.txtRepeat = New System.Windows.Forms.TextBox()
            Me.TabReminders = New System.Windows.Forms.TabPage()
            Me.txtReminders = New System.Windows.Forms.TextBox()
            Me.btnReminders = New System.Windows.Forms.Button()
            Me.TabContacts = New System.Windows.Forms.TabPage()
            Me.TabCats = New System.Windows.Forms.TabPage()
            Me.btnEnd30Add = New System.Windows.Forms.Button()
            Me.btnEnd30Subtract = New System.Windows.Forms.Button()
            Me.btnStart30Subtract = New System.Windows.Forms.Button()
            Me.btnStart30Add = New System.Windows.Forms.Button()
            Me.panelComment.SuspendLayout()
            Me.TabControl1.SuspendLayout()
            Me.TabAssignedTo.SuspendLayout()
            Me.TabRepeat.SuspendLayout()
            Me.TabReminders.SuspendLayout()
            Me.TabContacts.SuspendLayout()
            Me.TabCats.SuspendLayout()
            Me.SuspendLayout()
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
            'txtLocation
            '
            Me.txtLocation.AcceptsReturn = True
            Me.txtLocation.BackColor = System.Drawing.SystemColors.Window
            Me.txtLocation.Cursor = System.Windows.Forms.Cursors.IBeam
            Me.txtLocation.ForeColor = System.Drawing.SystemColors.WindowText
            Me.txtLocation.Location = New System.Drawing.Point(96, 40)
            Me.txtLocation.MaxLength = 250
            Me.txtLocation.Name = "txtLocation"
            Me.txtLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.txtLocation.Size = New System.Drawing.Size(465, 25)
            Me.txtLocation.TabIndex = 4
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
            Me.cboStatus.TabIndex = 58
            '
            'cmdDelete
            '
            Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
            Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
            Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
            Me.cmdDelete.Location = New System.Drawing.Point(576, 147)
            Me.cmdDelete.Name = "cmdDelete"
            Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.cmdDelete.Size = New System.Drawing.Size(100, 35)
            Me.cmdDelete.TabIndex = 39
            Me.cmdDelete.Text = "&Delete"
            Me.cmdDelete.UseVisualStyleBackColor = True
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
            'lblLocation
            '
            Me.lblLocation.BackColor = System.Drawing.SystemColors.Control
            Me.lblLocation.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblLocation.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblLocation.Location = New System.Drawing.Point(-8, 43)
            Me.lblLocation.Name = "lblLocation"
            Me.lblLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.lblLocation.Size = New System.Drawing.Size(97, 25)
            Me.lblLocation.TabIndex = 3
            Me.lblLocation.Text = "&Location"
            Me.lblLocation.TextAlign = System.Drawing.ContentAlignment.TopRight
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
            Me.lblStatus.TabIndex = 57
            Me.lblStatus.Text = "Status"
            Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.TopRight
            '
            'lblSubject
            '
            Me.lblSubject.BackColor = System.Drawing.SystemColors.Control
            Me.lblSubject.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblSubject.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblSubject.Location = New System.Drawing.Point(-8, 11)
            Me.lblSubject.Name = "lblSubject"
            Me.lblSubject.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.lblSubject.Size = New System.Drawing.Size(97, 25)
            Me.lblSubject.TabIndex = 1
            Me.lblSubject.Text = "S&ubject"
            Me.lblSubject.TextAlign = System.Drawing.ContentAlignment.TopRight
            '
            'lblEndDate
            '
            Me.lblEndDate.BackColor = System.Drawing.SystemColors.Control
            Me.lblEndDate.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblEndDate.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblEndDate.Location = New System.Drawing.Point(0, 235)
            Me.lblEndDate.Name = "lblEndDate"
            Me.lblEndDate.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.lblEndDate.Size = New System.Drawing.Size(89, 25)
            Me.lblEndDate.TabIndex = 11
            Me.lblEndDate.Text = "End Date"
            Me.lblEndDate.TextAlign = System.Drawing.ContentAlignment.TopRight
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
            Me.lblStartDate.TabIndex = 7
            Me.lblStartDate.Text = "Start Date"
            Me.lblStartDate.TextAlign = System.Drawing.ContentAlignment.TopRight
            '
            'lblComment
            '
            Me.lblComment.BackColor = System.Drawing.SystemColors.Control
            Me.lblComment.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblComment.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblComment.Location = New System.Drawing.Point(-16, 75)
            Me.lblComment.Name = "lblComment"
            Me.lblComment.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.lblComment.Size = New System.Drawing.Size(105, 25)
            Me.lblComment.TabIndex = 5
            Me.lblComment.Text = "&Comment"
            Me.lblComment.TextAlign = System.Drawing.ContentAlignment.TopRight
            '
            'panelComment
            '
            Me.panelComment.Controls.Add(Me.txtComment)
            Me.panelComment.Location = New System.Drawing.Point(96, 72)
            Me.panelComment.Name = "panelComment"
            Me.panelComment.Size = New System.Drawing.Size(465, 109)
            Me.panelComment.TabIndex = 6
            '
            'cboEndMinute
            '
            Me.cboEndMinute.BackColor = System.Drawing.SystemColors.Window
            Me.cboEndMinute.Cursor = System.Windows.Forms.Cursors.Default
            Me.cboEndMinute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboEndMinute.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.cboEndMinute.ForeColor = System.Drawing.SystemColors.WindowText
            Me.cboEndMinute.Location = New System.Drawing.Point(405, 231)
            Me.cboEndMinute.Name = "cboEndMinute"
            Me.cboEndMinute.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.cboEndMinute.Size = New System.Drawing.Size(57, 25)
            Me.cboEndMinute.TabIndex = 95
            '
            'cboEndHour
            '
            Me.cboEndHour.BackColor = System.Drawing.SystemColors.Window
            Me.cboEndHour.Cursor = System.Windows.Forms.Cursors.Default
            Me.cboEndHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboEndHour.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.cboEndHour.ForeColor = System.Drawing.SystemColors.WindowText
            Me.cboEndHour.Location = New System.Drawing.Point(328, 231)
            Me.cboEndHour.Name = "cboEndHour"
            Me.cboEndHour.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.cboEndHour.Size = New System.Drawing.Size(73, 25)
            Me.cboEndHour.TabIndex = 94
            '
            'chkIsAllDay
            '
            Me.chkIsAllDay.AutoSize = True
            Me.chkIsAllDay.BackColor = System.Drawing.SystemColors.Control
            Me.chkIsAllDay.Cursor = System.Windows.Forms.Cursors.Default
            Me.chkIsAllDay.ForeColor = System.Drawing.SystemColors.ControlText
            Me.chkIsAllDay.Location = New System.Drawing.Point(22, 170)
            Me.chkIsAllDay.Name = "chkIsAllDay"
            Me.chkIsAllDay.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.chkIsAllDay.Size = New System.Drawing.Size(67, 21)
            Me.chkIsAllDay.TabIndex = 93
            Me.chkIsAllDay.Text = "All Day"
            Me.chkIsAllDay.UseVisualStyleBackColor = True
            '
            'cboStartMinute
            '
            Me.cboStartMinute.BackColor = System.Drawing.SystemColors.Window
            Me.cboStartMinute.Cursor = System.Windows.Forms.Cursors.Default
            Me.cboStartMinute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboStartMinute.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.cboStartMinute.ForeColor = System.Drawing.SystemColors.WindowText
            Me.cboStartMinute.Location = New System.Drawing.Point(405, 199)
            Me.cboStartMinute.Name = "cboStartMinute"
            Me.cboStartMinute.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.cboStartMinute.Size = New System.Drawing.Size(57, 25)
            Me.cboStartMinute.TabIndex = 92
            '
            'cboStartHour
            '
            Me.cboStartHour.BackColor = System.Drawing.SystemColors.Window
            Me.cboStartHour.Cursor = System.Windows.Forms.Cursors.Default
            Me.cboStartHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboStartHour.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.cboStartHour.ForeColor = System.Drawing.SystemColors.WindowText
            Me.cboStartHour.Location = New System.Drawing.Point(328, 199)
            Me.cboStartHour.Name = "cboStartHour"
            Me.cboStartHour.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.cboStartHour.Size = New System.Drawing.Size(73, 25)
            Me.cboStartHour.TabIndex = 91
            '
            'btnEndDate
            '
            Me.btnEndDate.BackgroundImage = Global.My.Resources.Resources.datepicker
            Me.btnEndDate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            Me.btnEndDate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.btnEndDate.Location = New System.Drawing.Point(295, 231)
            Me.btnEndDate.Name = "btnEndDate"
            Me.btnEndDate.Size = New System.Drawing.Size(27, 25)
            Me.btnEndDate.TabIndex = 90
            Me.btnEndDate.UseVisualStyleBackColor = True
            '
            'dtpEndDate
            '
            Me.dtpEndDate.CalendarFont = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.dtpEndDate.CustomFormat = "ddd MMMM d, yyyy"
            Me.dtpEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
            Me.dtpEndDate.Location = New System.Drawing.Point(96, 231)
            Me.dtpEndDate.Name = "dtpEndDate"
            Me.dtpEndDate.ShowUpDown = True
            Me.dtpEndDate.Size = New System.Drawing.Size(200, 25)
            Me.dtpEndDate.TabIndex = 89
            '
            'btnStartDate
            '
            Me.btnStartDate.BackgroundImage = Global.My.Resources.Resources.datepicker
            Me.btnStartDate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            Me.btnStartDate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.btnStartDate.Location = New System.Drawing.Point(295, 199)
            Me.btnStartDate.Name = "btnStartDate"
            Me.btnStartDate.Size = New System.Drawing.Size(27, 25)
            Me.btnStartDate.TabIndex = 88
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
            Me.dtpStartDate.TabIndex = 87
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
            'TabControl1
            '
            Me.TabControl1.Controls.Add(Me.TabAssignedTo)
            Me.TabControl1.Controls.Add(Me.TabRepeat)
            Me.TabControl1.Controls.Add(Me.TabReminders)
            Me.TabControl1.Controls.Add(Me.TabContacts)
            Me.TabControl1.Controls.Add(Me.TabCats)
            Me.TabControl1.Location = New System.Drawing.Point(8, 311)
            Me.TabControl1.Name = "TabControl1"
            Me.TabControl1.SelectedIndex = 0
            Me.TabControl1.Size = New System.Drawing.Size(668, 183)
            Me.TabControl1.TabIndex = 98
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
            'TabRepeat
            '
            Me.TabRepeat.Controls.Add(Me.btnRepeatEdit)
            Me.TabRepeat.Controls.Add(Me.btnRepeat)
            Me.TabRepeat.Controls.Add(Me.txtRepeat)
            Me.TabRepeat.Location = New System.Drawing.Point(4, 26)
            Me.TabRepeat.Name = "TabRepeat"
            Me.TabRepeat.Padding = New System.Windows.Forms.Padding(3)
            Me.TabRepeat.Size = New System.Drawing.Size(660, 153)
            Me.TabRepeat.TabIndex = 1
            Me.TabRepeat.Text = "Repeats (no)"
            Me.TabRepeat.UseVisualStyleBackColor = True
            '
            'btnRepeatEdit
            '
            Me.btnRepeatEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.btnRepeatEdit.Location = New System.Drawing.Point(551, 49)
            Me.btnRepeatEdit.Name = "btnRepeatEdit"
            Me.btnRepeatEdit.Size = New System.Drawing.Size(100, 73)
            Me.btnRepeatEdit.TabIndex = 99
            Me.btnRepeatEdit.TabStop = False
            Me.btnRepeatEdit.Text = "Edit Repeating Days"
            Me.btnRepeatEdit.UseVisualStyleBackColor = True
            '
            'btnRepeat
            '
            Me.btnRepeat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.btnRepeat.Location = New System.Drawing.Point(551, 8)
            Me.btnRepeat.Name = "btnRepeat"
            Me.btnRepeat.Size = New System.Drawing.Size(100, 35)
            Me.btnRepeat.TabIndex = 99
            Me.btnRepeat.TabStop = False
            Me.btnRepeat.Text = "Repeat"
            Me.btnRepeat.UseVisualStyleBackColor = True
            '
            'txtRepeat
            '
            Me.txtRepeat.AcceptsReturn = True
            Me.txtRepeat.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.txtRepeat.BackColor = System.Drawing.SystemColors.Window
            Me.txtRepeat.Cursor = System.Windows.Forms.Cursors.IBeam
            Me.txtRepeat.ForeColor = System.Drawing.SystemColors.WindowText
            Me.txtRepeat.Location = New System.Drawing.Point(8, 8)
            Me.txtRepeat.MaxLength = 0
            Me.txtRepeat.Multiline = True
            Me.txtRepeat.Name = "txtRepeat"
            Me.txtRepeat.ReadOnly = True
            Me.txtRepeat.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.txtRepeat.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
            Me.txtRepeat.Size = New System.Drawing.Size(521, 136)
            Me.txtRepeat.TabIndex = 98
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
            'btnEnd30Add
            '
            Me.btnEnd30Add.Location = New System.Drawing.Point(470, 229)
            Me.btnEnd30Add.Name = "btnEnd30Add"
            Me.btnEnd30Add.Size = New System.Drawing.Size(41, 28)
            Me.btnEnd30Add.TabIndex = 99
            Me.btnEnd30Add.Text = "+30"
            Me.btnEnd30Add.UseVisualStyleBackColor = True
            '
            'btnEnd30Subtract
            '
            Me.btnEnd30Subtract.Location = New System.Drawing.Point(512, 229)
            Me.btnEnd30Subtract.Name = "btnEnd30Subtract"
            Me.btnEnd30Subtract.Size = New System.Drawing.Size(41, 28)
            Me.btnEnd30Subtract.TabIndex = 100
            Me.btnEnd30Subtract.Text = "-30"
            Me.btnEnd30Subtract.UseVisualStyleBackColor = True
            '
            'btnStart30Subtract
            '
            Me.btnStart30Subtract.Location = New System.Drawing.Point(512, 197)
            Me.btnStart30Subtract.Name = "btnStart30Subtract"
            Me.btnStart30Subtract.Size = New System.Drawing.Size(41, 28)
            Me.btnStart30Subtract.TabIndex = 102
            Me.btnStart30Subtract.Text = "-30"
            Me.btnStart30Subtract.UseVisualStyleBackColor = True
            '
            'btnStart30Add
            '
            Me.btnStart30Add.Location = New System.Drawing.Point(470, 197)
            Me.btnStart30Add.Name = "btnStart30Add"
            Me.btnStart30Add.Size = New System.Drawing.Size(41, 28)
            Me.btnStart30Add.TabIndex = 101
            Me.btnStart30Add.Text = "+30"
            Me.btnStart30Add.UseVisualStyleBackColor = True
            '
            'CalEditApptForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
            Me.BackColor = System.Drawing.SystemColors.Control
            Me.CancelButton = Me.cmdCancel
            Me.ClientSize = New System.Drawing.Size(684, 500)
            Me.Controls.Add(Me.btnStart30Subtract)
            Me.Controls.Add(Me.btnStart30Add)
            Me.Controls.Add(Me.btnEnd30Subtract)
            Me.Controls.Add(Me.btnEnd30Add)
            Me.Controls.Add(Me.TabControl1)
            Me.Controls.Add(Me.cboEndMinute)
            Me.Controls.Add(Me.cboEndHour)
            Me.Controls.Add(Me.chkIsAllDay)
            Me.Controls.Add(Me.cboStartMinute)
            Me.Controls.Add(Me.cboStartHour)
            Me.Controls.Add(Me.btnEndDate)
            Me.Controls.Add(Me.dtpEndDate)
            Me.Controls.Add(Me.btnStartDate)
            Me.Controls.Add(Me.dtpStartDate)
            Me.Controls.Add(Me.panelComment)
            Me.Controls.Add(Me.txtLocation)
            Me.Controls.Add(Me.cboStatus)
            Me.Controls.Add(Me.cmdDelete)
            Me.Controls.Add(Me.cmdCancel)
            Me.Controls.Add(Me.cmdOK)
            Me.Controls.Add(Me.txtSubject)
            Me.Controls.Add(Me.lblLocation)
            Me.Controls.Add(Me.lblStatus)
            Me.Controls.Add(Me.lblSubject)
            Me.Controls.Add(Me.lblEndDate)
            Me.Controls.Add(Me.lblStartDate)
            Me.Controls.Add(Me.lblComment)
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "CalEditApptForm"
            Me.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "Edit Appointment"
            Me.panelComment.ResumeLayout(False)
            Me.panelComment.PerformLayout()
            Me.TabControl1.ResumeLayout(False)
            Me.TabAssignedTo.ResumeLayout(False)
            Me.TabAssignedTo.PerformLayout()
            Me.TabRepeat.ResumeLayout(False)
            Me.TabRepeat.PerformLayout()
            Me.TabReminders.ResumeLayout(False)
            Me.TabReminders.PerformLayout()
            Me.TabContacts.ResumeLayout(False)
            Me.TabContacts.PerformLayout()
            Me.TabCats.ResumeLayout(False)
            Me.TabCats.PerformLayout()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Private WithEvents txtLocation As TextBox
        Private WithEvents cboStatus As ComboBox
        Private WithEvents cmdEditContacts As Button
        Private WithEvents cmdDelete As Button
        Private WithEvents chkIsPrivate As CheckBox
        Private WithEvents txtContacts As TextBox
        Private WithEvents cmdCancel As Button
        Private WithEvents cmdOK As Button
        Private WithEvents txtComment As TextBox
        Private WithEvents txtSubject As TextBox
        Private WithEvents cmdAssign As Button
        Private WithEvents cmdEditCats As Button
        Private WithEvents lblLocation As Label
        Private WithEvents lblStatus As Label
        Private WithEvents lblSubject As Label
        Private WithEvents lblEndDate As Label
        Private WithEvents lblStartDate As Label
        Private WithEvents lblComment As Label
        Private WithEvents panelComment As Panel
        Private WithEvents cboEndMinute As ComboBox
        Private WithEvents cboEndHour As ComboBox
        Private WithEvents chkIsAllDay As CheckBox
        Private WithEvents cboStartMinute As ComboBox
        Private WithEvents cboStartHour As ComboBox
        Friend WithEvents btnEndDate As Button
        Friend WithEvents dtpEndDate As DateTimePicker
        Friend WithEvents btnStartDate As Button
        Friend WithEvents dtpStartDate As DateTimePicker
        Private WithEvents txtCats As TextBox
        Friend WithEvents TabControl1 As TabControl
        Friend WithEvents TabAssignedTo As TabPage
        Friend WithEvents TabRepeat As TabPage
        Friend WithEvents TabReminders As TabPage
        Friend WithEvents TabContacts As TabPage
        Friend WithEvents TabCats As TabPage
        Private WithEvents btnReminders As Button
        Private WithEvents txtAssign As TextBox
        Private WithEvents txtRepeat As TextBox
        Private WithEvents txtReminders As TextBox
        Private WithEvents btnRepeat As Button
        Friend WithEvents btnEnd30Add As Button
        Friend WithEvents btnEnd30Subtract As Button
        Friend WithEvents btnStart30Subtract As Button
        Friend WithEvents btnStart30Add As Button
        Private WithEvents btnRepeatEdit As Button
    End Class
End Namespace
