Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalSearchOptionsForm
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
		Me.FrameContactLinks = New System.Windows.Forms.GroupBox
		Me.txtCompany = New System.Windows.Forms.TextBox
		Me.txtLastName = New System.Windows.Forms.TextBox
		Me.txtFirstName = New System.Windows.Forms.TextBox
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.chkExact = New System.Windows.Forms.CheckBox
		Me.FrameDate = New System.Windows.Forms.GroupBox
		Me.calTo = New rbCalendar4
		Me.calFrom = New rbCalendar4
		Me.cmdToday = New rbButtonThin
		Me.cmdMonth = New rbButtonThin
		Me.cmdWorkWeek = New rbButtonThin
		Me.cmdWeek = New rbButtonThin
		Me.cmdDay = New rbButtonThin
		Me.Label1 = New System.Windows.Forms.Label
		Me.lblFrom = New System.Windows.Forms.Label
		Me.lblTo = New System.Windows.Forms.Label
		Me.optSearch2 = New System.Windows.Forms.RadioButton
		Me.optSearch1 = New System.Windows.Forms.RadioButton
		Me.optSearch0 = New System.Windows.Forms.RadioButton
		Me.txtSearch = New System.Windows.Forms.TextBox
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdSave = New System.Windows.Forms.Button
		Me.Label2 = New System.Windows.Forms.Label
		Me.FrameContactLinks.SuspendLayout()
		Me.FrameDate.SuspendLayout()
		Me.SuspendLayout()
		'
		'FrameContactLinks
		'
		Me.FrameContactLinks.BackColor = System.Drawing.SystemColors.Control
		Me.FrameContactLinks.Controls.Add(Me.txtCompany)
		Me.FrameContactLinks.Controls.Add(Me.txtLastName)
		Me.FrameContactLinks.Controls.Add(Me.txtFirstName)
		Me.FrameContactLinks.Controls.Add(Me.Label7)
		Me.FrameContactLinks.Controls.Add(Me.Label6)
		Me.FrameContactLinks.Controls.Add(Me.Label5)
		Me.FrameContactLinks.Controls.Add(Me.Label4)
		Me.FrameContactLinks.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameContactLinks.Location = New System.Drawing.Point(8, 144)
		Me.FrameContactLinks.Name = "FrameContactLinks"
		Me.FrameContactLinks.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameContactLinks.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameContactLinks.Size = New System.Drawing.Size(425, 113)
		Me.FrameContactLinks.TabIndex = 6
		Me.FrameContactLinks.TabStop = False
		Me.FrameContactLinks.Text = "Contact Links"
		'
		'txtCompany
		'
		Me.txtCompany.AcceptsReturn = True
		Me.txtCompany.BackColor = System.Drawing.SystemColors.Window
		Me.txtCompany.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCompany.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCompany.Location = New System.Drawing.Point(256, 72)
		Me.txtCompany.MaxLength = 0
		Me.txtCompany.Name = "txtCompany"
		Me.txtCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCompany.Size = New System.Drawing.Size(153, 25)
		Me.txtCompany.TabIndex = 13
		'
		'txtLastName
		'
		Me.txtLastName.AcceptsReturn = True
		Me.txtLastName.BackColor = System.Drawing.SystemColors.Window
		Me.txtLastName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLastName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLastName.Location = New System.Drawing.Point(120, 72)
		Me.txtLastName.MaxLength = 0
		Me.txtLastName.Name = "txtLastName"
		Me.txtLastName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLastName.Size = New System.Drawing.Size(129, 25)
		Me.txtLastName.TabIndex = 11
		'
		'txtFirstName
		'
		Me.txtFirstName.AcceptsReturn = True
		Me.txtFirstName.BackColor = System.Drawing.SystemColors.Window
		Me.txtFirstName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFirstName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFirstName.Location = New System.Drawing.Point(8, 72)
		Me.txtFirstName.MaxLength = 0
		Me.txtFirstName.Name = "txtFirstName"
		Me.txtFirstName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFirstName.Size = New System.Drawing.Size(105, 25)
		Me.txtFirstName.TabIndex = 9
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.Color.Transparent
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(260, 53)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(63, 17)
		Me.Label7.TabIndex = 12
		Me.Label7.Text = "Company"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.Color.Transparent
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(124, 53)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(70, 17)
		Me.Label6.TabIndex = 10
		Me.Label6.Text = "Last Name"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(12, 53)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(71, 17)
		Me.Label5.TabIndex = 8
		Me.Label5.Text = "First Name"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(16, 24)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(295, 17)
		Me.Label4.TabIndex = 7
		Me.Label4.Text = "Select only items linked to contacts starting with..."
		'
		'chkExact
		'
		Me.chkExact.AutoSize = True
		Me.chkExact.BackColor = System.Drawing.SystemColors.Control
		Me.chkExact.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkExact.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkExact.Location = New System.Drawing.Point(232, 106)
		Me.chkExact.Name = "chkExact"
		Me.chkExact.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkExact.Size = New System.Drawing.Size(168, 21)
		Me.chkExact.TabIndex = 5
		Me.chkExact.Text = "Find Exact Matches Only"
		Me.chkExact.UseVisualStyleBackColor = True
		'
		'FrameDate
		'
		Me.FrameDate.BackColor = System.Drawing.SystemColors.Control
		Me.FrameDate.Controls.Add(Me.calTo)
		Me.FrameDate.Controls.Add(Me.calFrom)
		Me.FrameDate.Controls.Add(Me.cmdToday)
		Me.FrameDate.Controls.Add(Me.cmdMonth)
		Me.FrameDate.Controls.Add(Me.cmdWorkWeek)
		Me.FrameDate.Controls.Add(Me.cmdWeek)
		Me.FrameDate.Controls.Add(Me.cmdDay)
		Me.FrameDate.Controls.Add(Me.Label1)
		Me.FrameDate.Controls.Add(Me.lblFrom)
		Me.FrameDate.Controls.Add(Me.lblTo)
		Me.FrameDate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameDate.Location = New System.Drawing.Point(8, 264)
		Me.FrameDate.Name = "FrameDate"
		Me.FrameDate.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameDate.Size = New System.Drawing.Size(425, 267)
		Me.FrameDate.TabIndex = 14
		Me.FrameDate.TabStop = False
		Me.FrameDate.Text = "Select the Date Range to Search"
		'
		'calTo
		'
		Me.calTo.AllowDrop = True
		Me.calTo.BorderStyle = rbCalendar4.rbCalBorderStyles2.rbCal2BorderOff
		Me.calTo.CloseButtonOn = False
		Me.calTo.DayColor2On = False
		Me.calTo.DayTagColorOn = False
		Me.calTo.FocusDate = New Date(2011, 9, 29, 0, 0, 0, 0)
		Me.calTo.FocusFrame = True
		Me.calTo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.calTo.HeadingIsBold = False
		Me.calTo.HideHeading = False
		Me.calTo.Location = New System.Drawing.Point(224, 42)
		Me.calTo.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
		Me.calTo.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
		Me.calTo.Name = "calTo"
		Me.calTo.ScrollMonthOn = True
		Me.calTo.ScrollYearOn = True
		Me.calTo.ShowNextMonth = False
		Me.calTo.ShowPrevMonth = False
		Me.calTo.Size = New System.Drawing.Size(193, 177)
		Me.calTo.StartOnMonday = False
		Me.calTo.TabIndex = 18
		Me.calTo.TodayColor = 255
		Me.calTo.TodayIsBold = True
		Me.calTo.TodayIsColored = True
		'
		'calFrom
		'
		Me.calFrom.AllowDrop = True
		Me.calFrom.BorderStyle = rbCalendar4.rbCalBorderStyles2.rbCal2BorderOff
		Me.calFrom.CloseButtonOn = False
		Me.calFrom.DayColor2On = False
		Me.calFrom.DayTagColorOn = False
		Me.calFrom.FocusDate = New Date(2011, 9, 29, 0, 0, 0, 0)
		Me.calFrom.FocusFrame = True
		Me.calFrom.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.calFrom.HeadingIsBold = False
		Me.calFrom.HideHeading = False
		Me.calFrom.Location = New System.Drawing.Point(8, 42)
		Me.calFrom.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
		Me.calFrom.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
		Me.calFrom.Name = "calFrom"
		Me.calFrom.ScrollMonthOn = True
		Me.calFrom.ScrollYearOn = True
		Me.calFrom.ShowNextMonth = False
		Me.calFrom.ShowPrevMonth = False
		Me.calFrom.Size = New System.Drawing.Size(193, 177)
		Me.calFrom.StartOnMonday = False
		Me.calFrom.TabIndex = 16
		Me.calFrom.TodayColor = 255
		Me.calFrom.TodayIsBold = True
		Me.calFrom.TodayIsColored = True
		'
		'cmdToday
		'
		Me.cmdToday.Alignment = 0
		Me.cmdToday.Caption = "Today"
		Me.cmdToday.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdToday.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdToday.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.cmdToday.HighlightWidth = 1
		Me.cmdToday.Location = New System.Drawing.Point(67, 232)
		Me.cmdToday.Name = "cmdToday"
		Me.cmdToday.Size = New System.Drawing.Size(57, 27)
		Me.cmdToday.TabIndex = 20
		'
		'cmdMonth
		'
		Me.cmdMonth.Alignment = 0
		Me.cmdMonth.Caption = "Month"
		Me.cmdMonth.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdMonth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdMonth.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.cmdMonth.HighlightWidth = 0
		Me.cmdMonth.Location = New System.Drawing.Point(355, 232)
		Me.cmdMonth.Name = "cmdMonth"
		Me.cmdMonth.Size = New System.Drawing.Size(57, 27)
		Me.cmdMonth.TabIndex = 24
		'
		'cmdWorkWeek
		'
		Me.cmdWorkWeek.Alignment = 0
		Me.cmdWorkWeek.Caption = "Week (M-F)"
		Me.cmdWorkWeek.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdWorkWeek.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdWorkWeek.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.cmdWorkWeek.HighlightWidth = 0
		Me.cmdWorkWeek.Location = New System.Drawing.Point(259, 232)
		Me.cmdWorkWeek.Name = "cmdWorkWeek"
		Me.cmdWorkWeek.Size = New System.Drawing.Size(89, 27)
		Me.cmdWorkWeek.TabIndex = 23
		'
		'cmdWeek
		'
		Me.cmdWeek.Alignment = 0
		Me.cmdWeek.Caption = "Week"
		Me.cmdWeek.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdWeek.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdWeek.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.cmdWeek.HighlightWidth = 0
		Me.cmdWeek.Location = New System.Drawing.Point(195, 232)
		Me.cmdWeek.Name = "cmdWeek"
		Me.cmdWeek.Size = New System.Drawing.Size(57, 27)
		Me.cmdWeek.TabIndex = 22
		'
		'cmdDay
		'
		Me.cmdDay.Alignment = 0
		Me.cmdDay.Caption = "Day"
		Me.cmdDay.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDay.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDay.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.cmdDay.HighlightWidth = 0
		Me.cmdDay.Location = New System.Drawing.Point(131, 232)
		Me.cmdDay.Name = "cmdDay"
		Me.cmdDay.Size = New System.Drawing.Size(57, 27)
		Me.cmdDay.TabIndex = 21
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(16, 237)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(45, 17)
		Me.Label1.TabIndex = 19
		Me.Label1.Text = "Select:"
		'
		'lblFrom
		'
		Me.lblFrom.AutoSize = True
		Me.lblFrom.BackColor = System.Drawing.Color.Transparent
		Me.lblFrom.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFrom.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFrom.Location = New System.Drawing.Point(8, 19)
		Me.lblFrom.Name = "lblFrom"
		Me.lblFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFrom.Size = New System.Drawing.Size(38, 17)
		Me.lblFrom.TabIndex = 15
		Me.lblFrom.Text = "From"
		'
		'lblTo
		'
		Me.lblTo.AutoSize = True
		Me.lblTo.BackColor = System.Drawing.Color.Transparent
		Me.lblTo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTo.Location = New System.Drawing.Point(224, 19)
		Me.lblTo.Name = "lblTo"
		Me.lblTo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTo.Size = New System.Drawing.Size(22, 17)
		Me.lblTo.TabIndex = 17
		Me.lblTo.Text = "To"
		'
		'optSearch2
		'
		Me.optSearch2.AutoSize = True
		Me.optSearch2.BackColor = System.Drawing.SystemColors.Control
		Me.optSearch2.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSearch2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSearch2.Location = New System.Drawing.Point(32, 111)
		Me.optSearch2.Name = "optSearch2"
		Me.optSearch2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSearch2.Size = New System.Drawing.Size(126, 21)
		Me.optSearch2.TabIndex = 4
		Me.optSearch2.TabStop = True
		Me.optSearch2.Text = "In Comment Only"
		Me.optSearch2.UseVisualStyleBackColor = True
		'
		'optSearch1
		'
		Me.optSearch1.AutoSize = True
		Me.optSearch1.BackColor = System.Drawing.SystemColors.Control
		Me.optSearch1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSearch1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSearch1.Location = New System.Drawing.Point(32, 85)
		Me.optSearch1.Name = "optSearch1"
		Me.optSearch1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSearch1.Size = New System.Drawing.Size(112, 21)
		Me.optSearch1.TabIndex = 3
		Me.optSearch1.TabStop = True
		Me.optSearch1.Text = "In Subject Only"
		Me.optSearch1.UseVisualStyleBackColor = True
		'
		'optSearch0
		'
		Me.optSearch0.AutoSize = True
		Me.optSearch0.BackColor = System.Drawing.SystemColors.Control
		Me.optSearch0.Checked = True
		Me.optSearch0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSearch0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSearch0.Location = New System.Drawing.Point(32, 59)
		Me.optSearch0.Name = "optSearch0"
		Me.optSearch0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSearch0.Size = New System.Drawing.Size(159, 21)
		Me.optSearch0.TabIndex = 2
		Me.optSearch0.TabStop = True
		Me.optSearch0.Text = "In Subject or Comment"
		Me.optSearch0.UseVisualStyleBackColor = True
		'
		'txtSearch
		'
		Me.txtSearch.AcceptsReturn = True
		Me.txtSearch.BackColor = System.Drawing.SystemColors.Window
		Me.txtSearch.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSearch.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSearch.Location = New System.Drawing.Point(8, 24)
		Me.txtSearch.MaxLength = 0
		Me.txtSearch.Name = "txtSearch"
		Me.txtSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSearch.Size = New System.Drawing.Size(313, 25)
		Me.txtSearch.TabIndex = 1
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(352, 48)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
		Me.cmdCancel.TabIndex = 26
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = True
		'
		'cmdSave
		'
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(352, 8)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(81, 33)
		Me.cmdSave.TabIndex = 25
		Me.cmdSave.Text = "&Search"
		Me.cmdSave.UseVisualStyleBackColor = True
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(8, 5)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(256, 17)
		Me.Label2.TabIndex = 0
		Me.Label2.Text = "Search For          (leave blank for all items)"
		'
		'CalSearchOptionsForm
		'
		Me.AcceptButton = Me.cmdSave
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(442, 540)
		Me.Controls.Add(Me.FrameContactLinks)
		Me.Controls.Add(Me.chkExact)
		Me.Controls.Add(Me.FrameDate)
		Me.Controls.Add(Me.optSearch2)
		Me.Controls.Add(Me.optSearch1)
		Me.Controls.Add(Me.optSearch0)
		Me.Controls.Add(Me.txtSearch)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.Label2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "CalSearchOptionsForm"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Search Calendar"
		Me.FrameContactLinks.ResumeLayout(False)
		Me.FrameContactLinks.PerformLayout()
		Me.FrameDate.ResumeLayout(False)
		Me.FrameDate.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Private WithEvents txtCompany As System.Windows.Forms.TextBox
	Private WithEvents txtLastName As System.Windows.Forms.TextBox
	Private WithEvents txtFirstName As System.Windows.Forms.TextBox
	Private WithEvents Label7 As System.Windows.Forms.Label
	Private WithEvents Label6 As System.Windows.Forms.Label
	Private WithEvents Label5 As System.Windows.Forms.Label
	Private WithEvents Label4 As System.Windows.Forms.Label
	Private WithEvents FrameContactLinks As System.Windows.Forms.GroupBox
	Private WithEvents chkExact As System.Windows.Forms.CheckBox
	Private WithEvents calTo As rbCalendar4
	Private WithEvents calFrom As rbCalendar4
	Private WithEvents cmdToday As rbButtonThin
	Private WithEvents cmdMonth As rbButtonThin
	Private WithEvents cmdWorkWeek As rbButtonThin
	Private WithEvents cmdWeek As rbButtonThin
	Private WithEvents cmdDay As rbButtonThin
	Private WithEvents Label1 As System.Windows.Forms.Label
	Private WithEvents lblFrom As System.Windows.Forms.Label
	Private WithEvents lblTo As System.Windows.Forms.Label
	Private WithEvents FrameDate As System.Windows.Forms.GroupBox
	Private WithEvents optSearch2 As System.Windows.Forms.RadioButton
	Private WithEvents optSearch1 As System.Windows.Forms.RadioButton
	Private WithEvents optSearch0 As System.Windows.Forms.RadioButton
	Private WithEvents txtSearch As System.Windows.Forms.TextBox
	Private WithEvents cmdCancel As System.Windows.Forms.Button
	Private WithEvents cmdSave As System.Windows.Forms.Button
	Private WithEvents Label2 As System.Windows.Forms.Label
End Class
End Namespace
