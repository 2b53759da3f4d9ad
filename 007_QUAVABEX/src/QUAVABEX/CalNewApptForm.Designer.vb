Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CalNewApptForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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

    Private ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtLocation = New System.Windows.Forms.TextBox()
        Me.chkIsPrivate = New System.Windows.Forms.CheckBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.lblSubject = New System.Windows.Forms.Label()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.panelComment = New System.Windows.Forms.Panel()
        Me.btnSaveEdit = New System.Windows.Forms.Button()
        Me.chkContact = New System.Windows.Forms.CheckBox()
        Me.cboEndMinute = New System.Windows.Forms.ComboBox()
        Me.cboEndHour = New System.Windows.Forms.ComboBox()
        Me.chkIsAllDay = New System.Windows.Forms.CheckBox()
        Me.cboStartMinute = New System.Windows.Forms.ComboBox()
        Me.cboStartHour = New System.Windows.Forms.ComboBox()
        Me.btnEndDate = New System.Windows.Forms.Button()
        Me.dtpEndDate = New System.Windows.Forms.DateTimePicker()
        Me.btnStartDate = New System.Windows.Forms.Button()
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblStartDate = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboAssign = New System.Windows.Forms.ComboBox()
        Me.btnEnd30Subtract = New System.Windows.Forms.Button()
        Me.btnEnd30Add = New System.Windows.Forms.Button()
        Me.btnStart30Subtract = New System.Windows.Forms.Button()
        Me.btnStart30Add = New System.Windows.Forms.Button()
        Me.panelComment.SuspendLayout()
        Me.SuspendLayout()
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
        'chkIsPrivate
        '
        Me.chkIsPrivate.AutoSize = True
        Me.chkIsPrivate.BackColor = System.Drawing.SystemColors.Control
        Me.chkIsPrivate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIsPrivate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIsPrivate.Location = New System.Drawing.Point(96, 276)
        Me.chkIsPrivate.Name = "chkIsPrivate"
        Me.chkIsPrivate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIsPrivate.Size = New System.Drawing.Size(145, 21)
        Me.chkIsPrivate.TabIndex = 23
        Me.chkIsPrivate.Text = "Private Appointment"
        Me.chkIsPrivate.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(576, 115)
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
        Me.lblLocation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLocation.BackColor = System.Drawing.SystemColors.Control
        Me.lblLocation.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLocation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLocation.Location = New System.Drawing.Point(-8, 43)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLocation.Size = New System.Drawing.Size(106, 25)
        Me.lblLocation.TabIndex = 3
        Me.lblLocation.Text = "&Location"
        Me.lblLocation.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSubject
        '
        Me.lblSubject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSubject.BackColor = System.Drawing.SystemColors.Control
        Me.lblSubject.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSubject.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSubject.Location = New System.Drawing.Point(-8, 11)
        Me.lblSubject.Name = "lblSubject"
        Me.lblSubject.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSubject.Size = New System.Drawing.Size(106, 25)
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
        Me.lblComment.Location = New System.Drawing.Point(-16, 75)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblComment.Size = New System.Drawing.Size(114, 25)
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
        'btnSaveEdit
        '
        Me.btnSaveEdit.BackColor = System.Drawing.SystemColors.Control
        Me.btnSaveEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSaveEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSaveEdit.Location = New System.Drawing.Point(576, 48)
        Me.btnSaveEdit.Name = "btnSaveEdit"
        Me.btnSaveEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSaveEdit.Size = New System.Drawing.Size(100, 35)
        Me.btnSaveEdit.TabIndex = 71
        Me.btnSaveEdit.Text = "Save && &Edit"
        Me.btnSaveEdit.UseVisualStyleBackColor = True
        '
        'chkContact
        '
        Me.chkContact.AutoSize = True
        Me.chkContact.Location = New System.Drawing.Point(295, 276)
        Me.chkContact.Name = "chkContact"
        Me.chkContact.Size = New System.Drawing.Size(136, 21)
        Me.chkContact.TabIndex = 72
        Me.chkContact.Text = "Link to contact '{0}'"
        Me.chkContact.UseVisualStyleBackColor = True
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
        Me.cboEndMinute.TabIndex = 106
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
        Me.cboEndHour.TabIndex = 105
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
        Me.chkIsAllDay.TabIndex = 104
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
        Me.cboStartMinute.TabIndex = 103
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
        Me.cboStartHour.TabIndex = 102
        '
        'btnEndDate
        '
        Me.btnEndDate.BackgroundImage = My.Resources.Resources.datepicker
        Me.btnEndDate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEndDate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEndDate.Location = New System.Drawing.Point(295, 231)
        Me.btnEndDate.Name = "btnEndDate"
        Me.btnEndDate.Size = New System.Drawing.Size(27, 25)
        Me.btnEndDate.TabIndex = 101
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
        Me.dtpEndDate.TabIndex = 100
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
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(0, 235)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(89, 25)
        Me.Label2.TabIndex = 97
        Me.Label2.Text = "End Date"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(0, 322)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(89, 25)
        Me.Label1.TabIndex = 107
        Me.Label1.Text = "Assign To"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboAssign
        '
        Me.cboAssign.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAssign.FormattingEnabled = True
        Me.cboAssign.Location = New System.Drawing.Point(96, 319)
        Me.cboAssign.Name = "cboAssign"
        Me.cboAssign.Size = New System.Drawing.Size(366, 25)
        Me.cboAssign.TabIndex = 108
        '
        'btnEnd30Subtract
        '
        Me.btnEnd30Subtract.Location = New System.Drawing.Point(512, 229)
        Me.btnEnd30Subtract.Name = "btnEnd30Subtract"
        Me.btnEnd30Subtract.Size = New System.Drawing.Size(41, 28)
        Me.btnEnd30Subtract.TabIndex = 110
        Me.btnEnd30Subtract.Text = "-30"
        Me.btnEnd30Subtract.UseVisualStyleBackColor = True
        '
        'btnEnd30Add
        '
        Me.btnEnd30Add.Location = New System.Drawing.Point(470, 229)
        Me.btnEnd30Add.Name = "btnEnd30Add"
        Me.btnEnd30Add.Size = New System.Drawing.Size(41, 28)
        Me.btnEnd30Add.TabIndex = 109
        Me.btnEnd30Add.Text = "+30"
        Me.btnEnd30Add.UseVisualStyleBackColor = True
        '
        'btnStart30Subtract
        '
        Me.btnStart30Subtract.Location = New System.Drawing.Point(512, 197)
        Me.btnStart30Subtract.Name = "btnStart30Subtract"
        Me.btnStart30Subtract.Size = New System.Drawing.Size(41, 28)
        Me.btnStart30Subtract.TabIndex = 112
        Me.btnStart30Subtract.Text = "-30"
        Me.btnStart30Subtract.UseVisualStyleBackColor = True
        '
        'btnStart30Add
        '
        Me.btnStart30Add.Location = New System.Drawing.Point(470, 197)
        Me.btnStart30Add.Name = "btnStart30Add"
        Me.btnStart30Add.Size = New System.Drawing.Size(41, 28)
        Me.btnStart30Add.TabIndex = 111
        Me.btnStart30Add.Text = "+30"
        Me.btnStart30Add.UseVisualStyleBackColor = True
        '
        'CalNewApptForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(684, 377)
        Me.Controls.Add(Me.btnStart30Subtract)
        Me.Controls.Add(Me.btnStart30Add)
        Me.Controls.Add(Me.btnEnd30Subtract)
        Me.Controls.Add(Me.btnEnd30Add)
        Me.Controls.Add(Me.cboAssign)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboEndMinute)
        Me.Controls.Add(Me.cboEndHour)
        Me.Controls.Add(Me.chkIsAllDay)
        Me.Controls.Add(Me.cboStartMinute)
        Me.Controls.Add(Me.cboStartHour)
        Me.Controls.Add(Me.btnEndDate)
        Me.Controls.Add(Me.dtpEndDate)
        Me.Controls.Add(Me.btnStartDate)
        Me.Controls.Add(Me.dtpStartDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblStartDate)
        Me.Controls.Add(Me.chkContact)
        Me.Controls.Add(Me.btnSaveEdit)
        Me.Controls.Add(Me.panelComment)
        Me.Controls.Add(Me.txtLocation)
        Me.Controls.Add(Me.chkIsPrivate)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.txtSubject)
        Me.Controls.Add(Me.lblLocation)
        Me.Controls.Add(Me.lblSubject)
        Me.Controls.Add(Me.lblComment)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CalNewApptForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "New Appointment"
        Me.panelComment.ResumeLayout(False)
        Me.panelComment.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents txtLocation As System.Windows.Forms.TextBox
    Private WithEvents chkIsPrivate As System.Windows.Forms.CheckBox
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents cmdOK As System.Windows.Forms.Button
    Private WithEvents txtComment As System.Windows.Forms.TextBox
    Private WithEvents txtSubject As System.Windows.Forms.TextBox
    Private WithEvents lblLocation As System.Windows.Forms.Label
    Private WithEvents lblSubject As System.Windows.Forms.Label
    Private WithEvents lblComment As System.Windows.Forms.Label
    Private WithEvents panelComment As System.Windows.Forms.Panel
    Private WithEvents btnSaveEdit As System.Windows.Forms.Button
    Friend WithEvents chkContact As System.Windows.Forms.CheckBox
    Private WithEvents cboEndMinute As System.Windows.Forms.ComboBox
    Private WithEvents cboEndHour As System.Windows.Forms.ComboBox
    Private WithEvents chkIsAllDay As System.Windows.Forms.CheckBox
    Private WithEvents cboStartMinute As System.Windows.Forms.ComboBox
    Private WithEvents cboStartHour As System.Windows.Forms.ComboBox
    Friend WithEvents btnEndDate As System.Windows.Forms.Button
    Friend WithEvents dtpEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnStartDate As System.Windows.Forms.Button
    Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents lblStartDate As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboAssign As System.Windows.Forms.ComboBox
    Friend WithEvents btnEnd30Subtract As System.Windows.Forms.Button
    Friend WithEvents btnEnd30Add As System.Windows.Forms.Button
    Friend WithEvents btnStart30Subtract As Button
    Friend WithEvents btnStart30Add As Button
End Class
End Namespace
