Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalRepeatPatternForm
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
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.cmdOK = New System.Windows.Forms.Button()
		Me.chkReminderDate = New System.Windows.Forms.CheckBox()
		Me.fraEndDate = New System.Windows.Forms.GroupBox()
		Me.spinOccurCount = New System.Windows.Forms.NumericUpDown()
		Me.optEndByDate = New System.Windows.Forms.RadioButton()
		Me.optEndCount = New System.Windows.Forms.RadioButton()
		Me.optEndNone = New System.Windows.Forms.RadioButton()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.optFrequencyYear = New System.Windows.Forms.RadioButton()
		Me.optFrequencyMonth = New System.Windows.Forms.RadioButton()
		Me.optFrequencyWeek = New System.Windows.Forms.RadioButton()
		Me.optFrequencyDay = New System.Windows.Forms.RadioButton()
		Me.fraRepeatWeek = New System.Windows.Forms.GroupBox()
		Me.spinIntervalWeek = New System.Windows.Forms.NumericUpDown()
		Me.chkDayMon = New System.Windows.Forms.CheckBox()
		Me.chkDayTue = New System.Windows.Forms.CheckBox()
		Me.chkDayWed = New System.Windows.Forms.CheckBox()
		Me.chkDayThu = New System.Windows.Forms.CheckBox()
		Me.chkDayFri = New System.Windows.Forms.CheckBox()
		Me.chkDaySat = New System.Windows.Forms.CheckBox()
		Me.chkDaySun = New System.Windows.Forms.CheckBox()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.fraRepeatDay = New System.Windows.Forms.GroupBox()
		Me.spinIntervalDay = New System.Windows.Forms.NumericUpDown()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.fraRepeatYear = New System.Windows.Forms.GroupBox()
		Me.optYearRelative = New System.Windows.Forms.RadioButton()
		Me.cboYearRelWkInMonth = New System.Windows.Forms.ComboBox()
		Me.cboYearRelDayOfWeek = New System.Windows.Forms.ComboBox()
		Me.optYearAbsolute = New System.Windows.Forms.RadioButton()
		Me.lblYearRel = New System.Windows.Forms.Label()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.fraRepeatMonth = New System.Windows.Forms.GroupBox()
		Me.spinIntervalMonth = New System.Windows.Forms.NumericUpDown()
		Me.cboMonthRelDayOfWeek = New System.Windows.Forms.ComboBox()
		Me.cboMonthRelWkInMonth = New System.Windows.Forms.ComboBox()
		Me.optMonthRelative = New System.Windows.Forms.RadioButton()
		Me.optMonthAbsolute = New System.Windows.Forms.RadioButton()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Cal = New rbCalendar4()
		Me.fraEndDate.SuspendLayout()
		CType(Me.spinOccurCount, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fraRepeatWeek.SuspendLayout()
		CType(Me.spinIntervalWeek, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fraRepeatDay.SuspendLayout()
		CType(Me.spinIntervalDay, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fraRepeatYear.SuspendLayout()
		Me.fraRepeatMonth.SuspendLayout()
		CType(Me.spinIntervalMonth, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(525, 48)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(100, 33)
		Me.cmdCancel.TabIndex = 2
		Me.cmdCancel.TabStop = False
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = True
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(525, 9)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(100, 33)
		Me.cmdOK.TabIndex = 3
		Me.cmdOK.TabStop = False
		Me.cmdOK.Text = "&Repeat"
		Me.cmdOK.UseVisualStyleBackColor = True
		'
		'chkReminderDate
		'
		Me.chkReminderDate.AutoSize = True
		Me.chkReminderDate.BackColor = System.Drawing.SystemColors.Control
		Me.chkReminderDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkReminderDate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkReminderDate.Location = New System.Drawing.Point(24, 168)
		Me.chkReminderDate.Name = "chkReminderDate"
		Me.chkReminderDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkReminderDate.Size = New System.Drawing.Size(111, 21)
		Me.chkReminderDate.TabIndex = 53
		Me.chkReminderDate.Text = "Set Reminders"
		Me.chkReminderDate.UseVisualStyleBackColor = True
		'
		'fraEndDate
		'
		Me.fraEndDate.BackColor = System.Drawing.SystemColors.Control
		Me.fraEndDate.Controls.Add(Me.chkReminderDate)
		Me.fraEndDate.Controls.Add(Me.spinOccurCount)
		Me.fraEndDate.Controls.Add(Me.optEndByDate)
		Me.fraEndDate.Controls.Add(Me.optEndCount)
		Me.fraEndDate.Controls.Add(Me.optEndNone)
		Me.fraEndDate.Controls.Add(Me.Cal)
		Me.fraEndDate.Controls.Add(Me.Label10)
		Me.fraEndDate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraEndDate.Location = New System.Drawing.Point(8, 202)
		Me.fraEndDate.Name = "fraEndDate"
		Me.fraEndDate.Padding = New System.Windows.Forms.Padding(0)
		Me.fraEndDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraEndDate.Size = New System.Drawing.Size(505, 214)
		Me.fraEndDate.TabIndex = 58
		Me.fraEndDate.TabStop = False
		Me.fraEndDate.Text = "Starting ddd and Ending..."
		'
		'spinOccurCount
		'
		Me.spinOccurCount.Location = New System.Drawing.Point(43, 104)
		Me.spinOccurCount.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
		Me.spinOccurCount.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
		Me.spinOccurCount.Name = "spinOccurCount"
		Me.spinOccurCount.Size = New System.Drawing.Size(55, 25)
		Me.spinOccurCount.TabIndex = 50
		Me.spinOccurCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.spinOccurCount.Value = New Decimal(New Integer() {10, 0, 0, 0})
		'
		'optEndByDate
		'
		Me.optEndByDate.AutoSize = True
		Me.optEndByDate.BackColor = System.Drawing.SystemColors.Control
		Me.optEndByDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.optEndByDate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optEndByDate.Location = New System.Drawing.Point(215, 32)
		Me.optEndByDate.Name = "optEndByDate"
		Me.optEndByDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optEndByDate.Size = New System.Drawing.Size(69, 21)
		Me.optEndByDate.TabIndex = 22
		Me.optEndByDate.TabStop = True
		Me.optEndByDate.Text = "End by:"
		Me.optEndByDate.UseVisualStyleBackColor = True
		'
		'optEndCount
		'
		Me.optEndCount.AutoSize = True
		Me.optEndCount.BackColor = System.Drawing.SystemColors.Control
		Me.optEndCount.Cursor = System.Windows.Forms.Cursors.Default
		Me.optEndCount.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optEndCount.Location = New System.Drawing.Point(24, 72)
		Me.optEndCount.Name = "optEndCount"
		Me.optEndCount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optEndCount.Size = New System.Drawing.Size(79, 21)
		Me.optEndCount.TabIndex = 21
		Me.optEndCount.TabStop = True
		Me.optEndCount.Text = "End after"
		Me.optEndCount.UseVisualStyleBackColor = True
		'
		'optEndNone
		'
		Me.optEndNone.AutoSize = True
		Me.optEndNone.BackColor = System.Drawing.SystemColors.Control
		Me.optEndNone.Cursor = System.Windows.Forms.Cursors.Default
		Me.optEndNone.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optEndNone.Location = New System.Drawing.Point(24, 32)
		Me.optEndNone.Name = "optEndNone"
		Me.optEndNone.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optEndNone.Size = New System.Drawing.Size(101, 21)
		Me.optEndNone.TabIndex = 20
		Me.optEndNone.TabStop = True
		Me.optEndNone.Text = "No End Date"
		Me.optEndNone.UseVisualStyleBackColor = True
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(104, 105)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(78, 17)
		Me.Label10.TabIndex = 51
		Me.Label10.Text = "occurrences"
		'
		'optFrequencyYear
		'
		Me.optFrequencyYear.AutoSize = True
		Me.optFrequencyYear.BackColor = System.Drawing.SystemColors.Control
		Me.optFrequencyYear.Cursor = System.Windows.Forms.Cursors.Default
		Me.optFrequencyYear.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optFrequencyYear.Location = New System.Drawing.Point(384, 14)
		Me.optFrequencyYear.Name = "optFrequencyYear"
		Me.optFrequencyYear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optFrequencyYear.Size = New System.Drawing.Size(60, 21)
		Me.optFrequencyYear.TabIndex = 56
		Me.optFrequencyYear.TabStop = True
		Me.optFrequencyYear.Text = "Yearly"
		Me.optFrequencyYear.UseVisualStyleBackColor = True
		'
		'optFrequencyMonth
		'
		Me.optFrequencyMonth.AutoSize = True
		Me.optFrequencyMonth.BackColor = System.Drawing.SystemColors.Control
		Me.optFrequencyMonth.Cursor = System.Windows.Forms.Cursors.Default
		Me.optFrequencyMonth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optFrequencyMonth.Location = New System.Drawing.Point(264, 14)
		Me.optFrequencyMonth.Name = "optFrequencyMonth"
		Me.optFrequencyMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optFrequencyMonth.Size = New System.Drawing.Size(73, 21)
		Me.optFrequencyMonth.TabIndex = 55
		Me.optFrequencyMonth.TabStop = True
		Me.optFrequencyMonth.Text = "Monthly"
		Me.optFrequencyMonth.UseVisualStyleBackColor = True
		'
		'optFrequencyWeek
		'
		Me.optFrequencyWeek.AutoSize = True
		Me.optFrequencyWeek.BackColor = System.Drawing.SystemColors.Control
		Me.optFrequencyWeek.Cursor = System.Windows.Forms.Cursors.Default
		Me.optFrequencyWeek.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optFrequencyWeek.Location = New System.Drawing.Point(144, 14)
		Me.optFrequencyWeek.Name = "optFrequencyWeek"
		Me.optFrequencyWeek.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optFrequencyWeek.Size = New System.Drawing.Size(66, 21)
		Me.optFrequencyWeek.TabIndex = 54
		Me.optFrequencyWeek.TabStop = True
		Me.optFrequencyWeek.Text = "Weekly"
		Me.optFrequencyWeek.UseVisualStyleBackColor = True
		'
		'optFrequencyDay
		'
		Me.optFrequencyDay.AutoSize = True
		Me.optFrequencyDay.BackColor = System.Drawing.SystemColors.Control
		Me.optFrequencyDay.Checked = True
		Me.optFrequencyDay.Cursor = System.Windows.Forms.Cursors.Default
		Me.optFrequencyDay.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optFrequencyDay.Location = New System.Drawing.Point(24, 14)
		Me.optFrequencyDay.Name = "optFrequencyDay"
		Me.optFrequencyDay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optFrequencyDay.Size = New System.Drawing.Size(54, 21)
		Me.optFrequencyDay.TabIndex = 53
		Me.optFrequencyDay.TabStop = True
		Me.optFrequencyDay.Text = "Daily"
		Me.optFrequencyDay.UseVisualStyleBackColor = True
		'
		'fraRepeatWeek
		'
		Me.fraRepeatWeek.BackColor = System.Drawing.SystemColors.Control
		Me.fraRepeatWeek.Controls.Add(Me.spinIntervalWeek)
		Me.fraRepeatWeek.Controls.Add(Me.chkDayMon)
		Me.fraRepeatWeek.Controls.Add(Me.chkDayTue)
		Me.fraRepeatWeek.Controls.Add(Me.chkDayWed)
		Me.fraRepeatWeek.Controls.Add(Me.chkDayThu)
		Me.fraRepeatWeek.Controls.Add(Me.chkDayFri)
		Me.fraRepeatWeek.Controls.Add(Me.chkDaySat)
		Me.fraRepeatWeek.Controls.Add(Me.chkDaySun)
		Me.fraRepeatWeek.Controls.Add(Me.Label6)
		Me.fraRepeatWeek.Controls.Add(Me.Label3)
		Me.fraRepeatWeek.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraRepeatWeek.Location = New System.Drawing.Point(8, 54)
		Me.fraRepeatWeek.Name = "fraRepeatWeek"
		Me.fraRepeatWeek.Padding = New System.Windows.Forms.Padding(0)
		Me.fraRepeatWeek.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraRepeatWeek.Size = New System.Drawing.Size(505, 138)
		Me.fraRepeatWeek.TabIndex = 59
		Me.fraRepeatWeek.TabStop = False
		Me.fraRepeatWeek.Text = "Repeats"
		Me.fraRepeatWeek.Visible = False
		'
		'spinIntervalWeek
		'
		Me.spinIntervalWeek.Location = New System.Drawing.Point(77, 25)
		Me.spinIntervalWeek.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
		Me.spinIntervalWeek.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.spinIntervalWeek.Name = "spinIntervalWeek"
		Me.spinIntervalWeek.Size = New System.Drawing.Size(52, 25)
		Me.spinIntervalWeek.TabIndex = 25
		Me.spinIntervalWeek.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.spinIntervalWeek.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'chkDayMon
		'
		Me.chkDayMon.AutoSize = True
		Me.chkDayMon.BackColor = System.Drawing.Color.Transparent
		Me.chkDayMon.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDayMon.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDayMon.Location = New System.Drawing.Point(248, 18)
		Me.chkDayMon.Name = "chkDayMon"
		Me.chkDayMon.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkDayMon.Size = New System.Drawing.Size(75, 21)
		Me.chkDayMon.TabIndex = 34
		Me.chkDayMon.Text = "Monday"
		Me.chkDayMon.UseVisualStyleBackColor = False
		'
		'chkDayTue
		'
		Me.chkDayTue.AutoSize = True
		Me.chkDayTue.BackColor = System.Drawing.Color.Transparent
		Me.chkDayTue.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDayTue.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDayTue.Location = New System.Drawing.Point(248, 48)
		Me.chkDayTue.Name = "chkDayTue"
		Me.chkDayTue.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkDayTue.Size = New System.Drawing.Size(75, 21)
		Me.chkDayTue.TabIndex = 33
		Me.chkDayTue.Text = "Tuesday"
		Me.chkDayTue.UseVisualStyleBackColor = False
		'
		'chkDayWed
		'
		Me.chkDayWed.AutoSize = True
		Me.chkDayWed.BackColor = System.Drawing.Color.Transparent
		Me.chkDayWed.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDayWed.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDayWed.Location = New System.Drawing.Point(248, 78)
		Me.chkDayWed.Name = "chkDayWed"
		Me.chkDayWed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkDayWed.Size = New System.Drawing.Size(94, 21)
		Me.chkDayWed.TabIndex = 32
		Me.chkDayWed.Text = "Wednesday"
		Me.chkDayWed.UseVisualStyleBackColor = False
		'
		'chkDayThu
		'
		Me.chkDayThu.AutoSize = True
		Me.chkDayThu.BackColor = System.Drawing.Color.Transparent
		Me.chkDayThu.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDayThu.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDayThu.Location = New System.Drawing.Point(248, 108)
		Me.chkDayThu.Name = "chkDayThu"
		Me.chkDayThu.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkDayThu.Size = New System.Drawing.Size(80, 21)
		Me.chkDayThu.TabIndex = 31
		Me.chkDayThu.Text = "Thursday"
		Me.chkDayThu.UseVisualStyleBackColor = False
		'
		'chkDayFri
		'
		Me.chkDayFri.AutoSize = True
		Me.chkDayFri.BackColor = System.Drawing.Color.Transparent
		Me.chkDayFri.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDayFri.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDayFri.Location = New System.Drawing.Point(368, 18)
		Me.chkDayFri.Name = "chkDayFri"
		Me.chkDayFri.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkDayFri.Size = New System.Drawing.Size(62, 21)
		Me.chkDayFri.TabIndex = 30
		Me.chkDayFri.Text = "Friday"
		Me.chkDayFri.UseVisualStyleBackColor = False
		'
		'chkDaySat
		'
		Me.chkDaySat.AutoSize = True
		Me.chkDaySat.BackColor = System.Drawing.Color.Transparent
		Me.chkDaySat.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDaySat.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDaySat.Location = New System.Drawing.Point(368, 48)
		Me.chkDaySat.Name = "chkDaySat"
		Me.chkDaySat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkDaySat.Size = New System.Drawing.Size(78, 21)
		Me.chkDaySat.TabIndex = 29
		Me.chkDaySat.Text = "Saturday"
		Me.chkDaySat.UseVisualStyleBackColor = False
		'
		'chkDaySun
		'
		Me.chkDaySun.AutoSize = True
		Me.chkDaySun.BackColor = System.Drawing.Color.Transparent
		Me.chkDaySun.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDaySun.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDaySun.Location = New System.Drawing.Point(368, 78)
		Me.chkDaySun.Name = "chkDaySun"
		Me.chkDaySun.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkDaySun.Size = New System.Drawing.Size(69, 21)
		Me.chkDaySun.TabIndex = 28
		Me.chkDaySun.Text = "Sunday"
		Me.chkDaySun.UseVisualStyleBackColor = False
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(24, 28)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(39, 17)
		Me.Label6.TabIndex = 27
		Me.Label6.Text = "Every"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(138, 28)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(70, 17)
		Me.Label3.TabIndex = 26
		Me.Label3.Text = "week(s) on"
		'
		'fraRepeatDay
		'
		Me.fraRepeatDay.BackColor = System.Drawing.SystemColors.Control
		Me.fraRepeatDay.Controls.Add(Me.spinIntervalDay)
		Me.fraRepeatDay.Controls.Add(Me.Label5)
		Me.fraRepeatDay.Controls.Add(Me.Label4)
		Me.fraRepeatDay.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraRepeatDay.Location = New System.Drawing.Point(8, 54)
		Me.fraRepeatDay.Name = "fraRepeatDay"
		Me.fraRepeatDay.Padding = New System.Windows.Forms.Padding(0)
		Me.fraRepeatDay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraRepeatDay.Size = New System.Drawing.Size(505, 138)
		Me.fraRepeatDay.TabIndex = 57
		Me.fraRepeatDay.TabStop = False
		Me.fraRepeatDay.Text = "Repeats"
		'
		'spinIntervalDay
		'
		Me.spinIntervalDay.Location = New System.Drawing.Point(77, 25)
		Me.spinIntervalDay.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
		Me.spinIntervalDay.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.spinIntervalDay.Name = "spinIntervalDay"
		Me.spinIntervalDay.Size = New System.Drawing.Size(52, 25)
		Me.spinIntervalDay.TabIndex = 16
		Me.spinIntervalDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.spinIntervalDay.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(138, 28)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(43, 17)
		Me.Label5.TabIndex = 18
		Me.Label5.Text = "day(s)"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(24, 28)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(39, 17)
		Me.Label4.TabIndex = 17
		Me.Label4.Text = "Every"
		'
		'fraRepeatYear
		'
		Me.fraRepeatYear.BackColor = System.Drawing.SystemColors.Control
		Me.fraRepeatYear.Controls.Add(Me.optYearRelative)
		Me.fraRepeatYear.Controls.Add(Me.cboYearRelWkInMonth)
		Me.fraRepeatYear.Controls.Add(Me.cboYearRelDayOfWeek)
		Me.fraRepeatYear.Controls.Add(Me.optYearAbsolute)
		Me.fraRepeatYear.Controls.Add(Me.lblYearRel)
		Me.fraRepeatYear.Controls.Add(Me.Label9)
		Me.fraRepeatYear.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraRepeatYear.Location = New System.Drawing.Point(8, 54)
		Me.fraRepeatYear.Name = "fraRepeatYear"
		Me.fraRepeatYear.Padding = New System.Windows.Forms.Padding(0)
		Me.fraRepeatYear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraRepeatYear.Size = New System.Drawing.Size(505, 138)
		Me.fraRepeatYear.TabIndex = 61
		Me.fraRepeatYear.TabStop = False
		Me.fraRepeatYear.Text = "Repeats"
		Me.fraRepeatYear.Visible = False
		'
		'optYearRelative
		'
		Me.optYearRelative.AutoSize = True
		Me.optYearRelative.BackColor = System.Drawing.SystemColors.Control
		Me.optYearRelative.Cursor = System.Windows.Forms.Cursors.Default
		Me.optYearRelative.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optYearRelative.Location = New System.Drawing.Point(32, 91)
		Me.optYearRelative.Name = "optYearRelative"
		Me.optYearRelative.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optYearRelative.Size = New System.Drawing.Size(47, 21)
		Me.optYearRelative.TabIndex = 46
		Me.optYearRelative.TabStop = True
		Me.optYearRelative.Text = "The"
		Me.optYearRelative.UseVisualStyleBackColor = False
		'
		'cboYearRelWkInMonth
		'
		Me.cboYearRelWkInMonth.BackColor = System.Drawing.SystemColors.Window
		Me.cboYearRelWkInMonth.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboYearRelWkInMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboYearRelWkInMonth.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboYearRelWkInMonth.Location = New System.Drawing.Point(96, 89)
		Me.cboYearRelWkInMonth.Name = "cboYearRelWkInMonth"
		Me.cboYearRelWkInMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboYearRelWkInMonth.Size = New System.Drawing.Size(113, 25)
		Me.cboYearRelWkInMonth.TabIndex = 45
		'
		'cboYearRelDayOfWeek
		'
		Me.cboYearRelDayOfWeek.BackColor = System.Drawing.SystemColors.Window
		Me.cboYearRelDayOfWeek.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboYearRelDayOfWeek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboYearRelDayOfWeek.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboYearRelDayOfWeek.Location = New System.Drawing.Point(216, 89)
		Me.cboYearRelDayOfWeek.Name = "cboYearRelDayOfWeek"
		Me.cboYearRelDayOfWeek.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboYearRelDayOfWeek.Size = New System.Drawing.Size(113, 25)
		Me.cboYearRelDayOfWeek.TabIndex = 44
		'
		'optYearAbsolute
		'
		Me.optYearAbsolute.AutoSize = True
		Me.optYearAbsolute.BackColor = System.Drawing.SystemColors.Control
		Me.optYearAbsolute.Checked = True
		Me.optYearAbsolute.Cursor = System.Windows.Forms.Cursors.Default
		Me.optYearAbsolute.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optYearAbsolute.Location = New System.Drawing.Point(32, 56)
		Me.optYearAbsolute.Name = "optYearAbsolute"
		Me.optYearAbsolute.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optYearAbsolute.Size = New System.Drawing.Size(87, 21)
		Me.optYearAbsolute.TabIndex = 47
		Me.optYearAbsolute.TabStop = True
		Me.optYearAbsolute.Text = "mmm ddd"
		Me.optYearAbsolute.UseVisualStyleBackColor = False
		'
		'lblYearRel
		'
		Me.lblYearRel.AutoSize = True
		Me.lblYearRel.BackColor = System.Drawing.SystemColors.Control
		Me.lblYearRel.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblYearRel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblYearRel.Location = New System.Drawing.Point(336, 92)
		Me.lblYearRel.Name = "lblYearRel"
		Me.lblYearRel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblYearRel.Size = New System.Drawing.Size(57, 17)
		Me.lblYearRel.TabIndex = 49
		Me.lblYearRel.Text = "of mmm"
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(24, 28)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(87, 17)
		Me.Label9.TabIndex = 48
		Me.Label9.Text = "Every year on"
		'
		'fraRepeatMonth
		'
		Me.fraRepeatMonth.BackColor = System.Drawing.SystemColors.Control
		Me.fraRepeatMonth.Controls.Add(Me.spinIntervalMonth)
		Me.fraRepeatMonth.Controls.Add(Me.cboMonthRelDayOfWeek)
		Me.fraRepeatMonth.Controls.Add(Me.cboMonthRelWkInMonth)
		Me.fraRepeatMonth.Controls.Add(Me.optMonthRelative)
		Me.fraRepeatMonth.Controls.Add(Me.optMonthAbsolute)
		Me.fraRepeatMonth.Controls.Add(Me.Label8)
		Me.fraRepeatMonth.Controls.Add(Me.Label7)
		Me.fraRepeatMonth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraRepeatMonth.Location = New System.Drawing.Point(8, 54)
		Me.fraRepeatMonth.Name = "fraRepeatMonth"
		Me.fraRepeatMonth.Padding = New System.Windows.Forms.Padding(0)
		Me.fraRepeatMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraRepeatMonth.Size = New System.Drawing.Size(505, 138)
		Me.fraRepeatMonth.TabIndex = 60
		Me.fraRepeatMonth.TabStop = False
		Me.fraRepeatMonth.Text = "Repeats"
		Me.fraRepeatMonth.Visible = False
		'
		'spinIntervalMonth
		'
		Me.spinIntervalMonth.Location = New System.Drawing.Point(77, 25)
		Me.spinIntervalMonth.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
		Me.spinIntervalMonth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.spinIntervalMonth.Name = "spinIntervalMonth"
		Me.spinIntervalMonth.Size = New System.Drawing.Size(52, 25)
		Me.spinIntervalMonth.TabIndex = 36
		Me.spinIntervalMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.spinIntervalMonth.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'cboMonthRelDayOfWeek
		'
		Me.cboMonthRelDayOfWeek.BackColor = System.Drawing.SystemColors.Window
		Me.cboMonthRelDayOfWeek.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboMonthRelDayOfWeek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboMonthRelDayOfWeek.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboMonthRelDayOfWeek.Location = New System.Drawing.Point(216, 89)
		Me.cboMonthRelDayOfWeek.Name = "cboMonthRelDayOfWeek"
		Me.cboMonthRelDayOfWeek.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboMonthRelDayOfWeek.Size = New System.Drawing.Size(113, 25)
		Me.cboMonthRelDayOfWeek.TabIndex = 42
		'
		'cboMonthRelWkInMonth
		'
		Me.cboMonthRelWkInMonth.BackColor = System.Drawing.SystemColors.Window
		Me.cboMonthRelWkInMonth.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboMonthRelWkInMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboMonthRelWkInMonth.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboMonthRelWkInMonth.Location = New System.Drawing.Point(96, 89)
		Me.cboMonthRelWkInMonth.Name = "cboMonthRelWkInMonth"
		Me.cboMonthRelWkInMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboMonthRelWkInMonth.Size = New System.Drawing.Size(113, 25)
		Me.cboMonthRelWkInMonth.TabIndex = 41
		'
		'optMonthRelative
		'
		Me.optMonthRelative.AutoSize = True
		Me.optMonthRelative.BackColor = System.Drawing.SystemColors.Control
		Me.optMonthRelative.Cursor = System.Windows.Forms.Cursors.Default
		Me.optMonthRelative.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optMonthRelative.Location = New System.Drawing.Point(32, 91)
		Me.optMonthRelative.Name = "optMonthRelative"
		Me.optMonthRelative.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optMonthRelative.Size = New System.Drawing.Size(47, 21)
		Me.optMonthRelative.TabIndex = 40
		Me.optMonthRelative.TabStop = True
		Me.optMonthRelative.Text = "The"
		Me.optMonthRelative.UseVisualStyleBackColor = True
		'
		'optMonthAbsolute
		'
		Me.optMonthAbsolute.AutoSize = True
		Me.optMonthAbsolute.BackColor = System.Drawing.SystemColors.Control
		Me.optMonthAbsolute.Checked = True
		Me.optMonthAbsolute.Cursor = System.Windows.Forms.Cursors.Default
		Me.optMonthAbsolute.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optMonthAbsolute.Location = New System.Drawing.Point(32, 56)
		Me.optMonthAbsolute.Name = "optMonthAbsolute"
		Me.optMonthAbsolute.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optMonthAbsolute.Size = New System.Drawing.Size(76, 21)
		Me.optMonthAbsolute.TabIndex = 39
		Me.optMonthAbsolute.TabStop = True
		Me.optMonthAbsolute.Text = "Day ddd"
		Me.optMonthAbsolute.UseVisualStyleBackColor = True
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(24, 28)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(39, 17)
		Me.Label8.TabIndex = 38
		Me.Label8.Text = "Every"
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(138, 28)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(78, 17)
		Me.Label7.TabIndex = 37
		Me.Label7.Text = "month(s) on"
		'
		'Cal
		'
		Me.Cal.AllowDrop = True
		Me.Cal.BorderStyle = rbCalendar4.rbCalBorderStyles2.rbCal2BorderOff
		Me.Cal.CloseButtonOn = False
		Me.Cal.DayColor2On = False
		Me.Cal.DayTagColorOn = False
		Me.Cal.FocusDate = New Date(2011, 9, 29, 0, 0, 0, 0)
		Me.Cal.FocusFrame = True
		Me.Cal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Cal.HeadingIsBold = False
		Me.Cal.HideHeading = False
		Me.Cal.Location = New System.Drawing.Point(298, 23)
		Me.Cal.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
		Me.Cal.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
		Me.Cal.Name = "Cal"
		Me.Cal.ScrollMonthOn = True
		Me.Cal.ScrollYearOn = True
		Me.Cal.ShowNextMonth = False
		Me.Cal.ShowPrevMonth = False
		Me.Cal.Size = New System.Drawing.Size(193, 177)
		Me.Cal.StartOnMonday = False
		Me.Cal.TabIndex = 23
		Me.Cal.TodayColor = CType(255, UInt32)
		Me.Cal.TodayIsBold = True
		Me.Cal.TodayIsColored = True
		'
		'CalRepeatPatternForm
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(634, 424)
		Me.Controls.Add(Me.fraEndDate)
		Me.Controls.Add(Me.optFrequencyYear)
		Me.Controls.Add(Me.optFrequencyMonth)
		Me.Controls.Add(Me.optFrequencyWeek)
		Me.Controls.Add(Me.optFrequencyDay)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.fraRepeatMonth)
		Me.Controls.Add(Me.fraRepeatDay)
		Me.Controls.Add(Me.fraRepeatWeek)
		Me.Controls.Add(Me.fraRepeatYear)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ForeColor = System.Drawing.SystemColors.WindowText
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(22, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "CalRepeatPatternForm"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Repeat Appointment or All Day Event"
		Me.fraEndDate.ResumeLayout(False)
		Me.fraEndDate.PerformLayout()
		CType(Me.spinOccurCount, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fraRepeatWeek.ResumeLayout(False)
		Me.fraRepeatWeek.PerformLayout()
		CType(Me.spinIntervalWeek, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fraRepeatDay.ResumeLayout(False)
		Me.fraRepeatDay.PerformLayout()
		CType(Me.spinIntervalDay, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fraRepeatYear.ResumeLayout(False)
		Me.fraRepeatYear.PerformLayout()
		Me.fraRepeatMonth.ResumeLayout(False)
		Me.fraRepeatMonth.PerformLayout()
		CType(Me.spinIntervalMonth, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
    Private WithEvents cmdCancel As Button
    Private WithEvents cmdOK As Button
    Private WithEvents chkReminderDate As CheckBox
    Private WithEvents fraEndDate As GroupBox
    Private WithEvents spinOccurCount As NumericUpDown
    Private WithEvents optEndByDate As RadioButton
    Private WithEvents optEndCount As RadioButton
    Private WithEvents optEndNone As RadioButton
    Private WithEvents Cal As rbCalendar4
    Private WithEvents Label10 As Label
    Private WithEvents optFrequencyYear As RadioButton
    Private WithEvents optFrequencyMonth As RadioButton
    Private WithEvents optFrequencyWeek As RadioButton
    Private WithEvents optFrequencyDay As RadioButton
    Private WithEvents fraRepeatWeek As GroupBox
    Private WithEvents spinIntervalWeek As NumericUpDown
    Private WithEvents chkDayMon As CheckBox
    Private WithEvents chkDayTue As CheckBox
    Private WithEvents chkDayWed As CheckBox
    Private WithEvents chkDayThu As CheckBox
    Private WithEvents chkDayFri As CheckBox
    Private WithEvents chkDaySat As CheckBox
    Private WithEvents chkDaySun As CheckBox
    Private WithEvents Label6 As Label
    Private WithEvents Label3 As Label
    Private WithEvents fraRepeatDay As GroupBox
    Private WithEvents spinIntervalDay As NumericUpDown
    Private WithEvents Label5 As Label
    Private WithEvents Label4 As Label
    Private WithEvents fraRepeatYear As GroupBox
    Private WithEvents optYearRelative As RadioButton
    Private WithEvents cboYearRelWkInMonth As ComboBox
    Private WithEvents cboYearRelDayOfWeek As ComboBox
    Private WithEvents optYearAbsolute As RadioButton
    Private WithEvents lblYearRel As Label
    Private WithEvents Label9 As Label
    Private WithEvents fraRepeatMonth As GroupBox
    Private WithEvents spinIntervalMonth As NumericUpDown
    Private WithEvents cboMonthRelDayOfWeek As ComboBox
    Private WithEvents cboMonthRelWkInMonth As ComboBox
    Private WithEvents optMonthRelative As RadioButton
    Private WithEvents optMonthAbsolute As RadioButton
    Private WithEvents Label8 As Label
    Private WithEvents Label7 As Label
End Class
End Namespace
