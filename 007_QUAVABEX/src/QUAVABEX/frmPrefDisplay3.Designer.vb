Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrefDisplay3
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabDisplay = New System.Windows.Forms.TabPage()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.chkShowDaysFromToday = New System.Windows.Forms.CheckBox()
        Me.chkShowDaysFromJan1 = New System.Windows.Forms.CheckBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.chkShowCreatedBy = New System.Windows.Forms.CheckBox()
        Me.chkShowAssignedBy = New System.Windows.Forms.CheckBox()
        Me.chkShowAssignedEvents = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.chkStartOnMonday = New System.Windows.Forms.CheckBox()
        Me.TabAppts = New System.Windows.Forms.TabPage()
        Me.cboApptDur = New System.Windows.Forms.ComboBox()
        Me.chkNewApptStartTimeAlert = New System.Windows.Forms.CheckBox()
        Me.chkShow24HourClock = New System.Windows.Forms.CheckBox()
        Me.cboSchedEnd = New System.Windows.Forms.ComboBox()
        Me.cboSchedInt = New System.Windows.Forms.ComboBox()
        Me.cboSchedStart = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabTasks = New System.Windows.Forms.TabPage()
        Me.spinTodayTaskDaysAheadCount = New System.Windows.Forms.NumericUpDown()
        Me.spinTodayTaskDaysBackCount = New System.Windows.Forms.NumericUpDown()
        Me.chkShowTodayTaskDaysAhead = New System.Windows.Forms.CheckBox()
        Me.chkShowTodayTaskDaysBack = New System.Windows.Forms.CheckBox()
        Me.chkShowSubPriority = New System.Windows.Forms.CheckBox()
        Me.chkShowMediumPriority = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabReminders = New System.Windows.Forms.TabPage()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.cboRemBefore = New System.Windows.Forms.ComboBox()
        Me.cboRemMin = New System.Windows.Forms.ComboBox()
        Me.cboRemHour = New System.Windows.Forms.ComboBox()
        Me.cboRemDay = New System.Windows.Forms.ComboBox()
        Me.chkNewReminderRelative = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.btnPlayAlarm = New System.Windows.Forms.Button()
        Me.optSound0 = New System.Windows.Forms.RadioButton()
        Me.optSound1 = New System.Windows.Forms.RadioButton()
        Me.optSound2 = New System.Windows.Forms.RadioButton()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.lblSoundFile = New System.Windows.Forms.Label()
        Me.TabDefaultView = New System.Windows.Forms.TabPage()
        Me.fraDefaultCal = New System.Windows.Forms.GroupBox()
        Me.cboProxies = New System.Windows.Forms.ComboBox()
        Me.optDefaultCal1 = New System.Windows.Forms.RadioButton()
        Me.optDefaultCal0 = New System.Windows.Forms.RadioButton()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.optDefaultView6 = New System.Windows.Forms.RadioButton()
        Me.optDefaultView5 = New System.Windows.Forms.RadioButton()
        Me.optDefaultView4 = New System.Windows.Forms.RadioButton()
        Me.optDefaultView3 = New System.Windows.Forms.RadioButton()
        Me.optDefaultView2 = New System.Windows.Forms.RadioButton()
        Me.optDefaultView1 = New System.Windows.Forms.RadioButton()
        Me.optDefaultView0 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabContacts = New System.Windows.Forms.TabPage()
        Me.chkShowContactsSeparateColumn = New System.Windows.Forms.CheckBox()
        Me.chkShowContactsSeparateDay = New System.Windows.Forms.CheckBox()
        Me.chkShowContactsSeparateWeek = New System.Windows.Forms.CheckBox()
        Me.TabCategories = New System.Windows.Forms.TabPage()
        Me.chkShowCatsWeek = New System.Windows.Forms.CheckBox()
        Me.chkShowCatsDay = New System.Windows.Forms.CheckBox()
        Me.chkShowCatsColumn = New System.Windows.Forms.CheckBox()
        Me.TabComments = New System.Windows.Forms.TabPage()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboCommentColumn = New System.Windows.Forms.ComboBox()
        Me.cboCommentWeek = New System.Windows.Forms.ComboBox()
        Me.cboCommentDay = New System.Windows.Forms.ComboBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabDisplay.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.TabAppts.SuspendLayout()
        Me.TabTasks.SuspendLayout()
        CType(Me.spinTodayTaskDaysAheadCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinTodayTaskDaysBackCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabReminders.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.TabDefaultView.SuspendLayout()
        Me.fraDefaultCal.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.TabContacts.SuspendLayout()
        Me.TabCategories.SuspendLayout()
        Me.TabComments.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabDisplay)
        Me.TabControl1.Controls.Add(Me.TabAppts)
        Me.TabControl1.Controls.Add(Me.TabTasks)
        Me.TabControl1.Controls.Add(Me.TabReminders)
        Me.TabControl1.Controls.Add(Me.TabDefaultView)
        Me.TabControl1.Controls.Add(Me.TabContacts)
        Me.TabControl1.Controls.Add(Me.TabCategories)
        Me.TabControl1.Controls.Add(Me.TabComments)
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(582, 365)
        Me.TabControl1.TabIndex = 12
        '
        'TabDisplay
        '
        Me.TabDisplay.Controls.Add(Me.Frame1)
        Me.TabDisplay.Controls.Add(Me.Frame3)
        Me.TabDisplay.Controls.Add(Me.Frame4)
        Me.TabDisplay.Location = New System.Drawing.Point(4, 26)
        Me.TabDisplay.Name = "TabDisplay"
        Me.TabDisplay.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDisplay.Size = New System.Drawing.Size(574, 335)
        Me.TabDisplay.TabIndex = 0
        Me.TabDisplay.Text = "Display"
        Me.TabDisplay.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.Transparent
        Me.Frame1.Controls.Add(Me.chkShowDaysFromToday)
        Me.Frame1.Controls.Add(Me.chkShowDaysFromJan1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(18, 11)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(530, 81)
        Me.Frame1.TabIndex = 7
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Day Headings"
        '
        'chkShowDaysFromToday
        '
        Me.chkShowDaysFromToday.AutoSize = True
        Me.chkShowDaysFromToday.BackColor = System.Drawing.Color.Transparent
        Me.chkShowDaysFromToday.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowDaysFromToday.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowDaysFromToday.Location = New System.Drawing.Point(16, 24)
        Me.chkShowDaysFromToday.Name = "chkShowDaysFromToday"
        Me.chkShowDaysFromToday.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowDaysFromToday.Size = New System.Drawing.Size(366, 21)
        Me.chkShowDaysFromToday.TabIndex = 2
        Me.chkShowDaysFromToday.Text = "Display the number of Days from Today in Day/Week View"
        Me.chkShowDaysFromToday.UseVisualStyleBackColor = False
        '
        'chkShowDaysFromJan1
        '
        Me.chkShowDaysFromJan1.AutoSize = True
        Me.chkShowDaysFromJan1.BackColor = System.Drawing.Color.Transparent
        Me.chkShowDaysFromJan1.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowDaysFromJan1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowDaysFromJan1.Location = New System.Drawing.Point(16, 48)
        Me.chkShowDaysFromJan1.Name = "chkShowDaysFromJan1"
        Me.chkShowDaysFromJan1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowDaysFromJan1.Size = New System.Drawing.Size(386, 21)
        Me.chkShowDaysFromJan1.TabIndex = 3
        Me.chkShowDaysFromJan1.Text = "Display the number of Days from January 1 in Day/Week View"
        Me.chkShowDaysFromJan1.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.Color.Transparent
        Me.Frame3.Controls.Add(Me.chkShowCreatedBy)
        Me.Frame3.Controls.Add(Me.chkShowAssignedBy)
        Me.Frame3.Controls.Add(Me.chkShowAssignedEvents)
        Me.Frame3.Controls.Add(Me.Label6)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(18, 189)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(530, 129)
        Me.Frame3.TabIndex = 9
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Assigned or Created by"
        '
        'chkShowCreatedBy
        '
        Me.chkShowCreatedBy.AutoSize = True
        Me.chkShowCreatedBy.BackColor = System.Drawing.Color.Transparent
        Me.chkShowCreatedBy.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowCreatedBy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowCreatedBy.Location = New System.Drawing.Point(16, 96)
        Me.chkShowCreatedBy.Name = "chkShowCreatedBy"
        Me.chkShowCreatedBy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowCreatedBy.Size = New System.Drawing.Size(272, 21)
        Me.chkShowCreatedBy.TabIndex = 43
        Me.chkShowCreatedBy.Text = "Display the 'Created by' attribute on items"
        Me.chkShowCreatedBy.UseVisualStyleBackColor = False
        '
        'chkShowAssignedBy
        '
        Me.chkShowAssignedBy.AutoSize = True
        Me.chkShowAssignedBy.BackColor = System.Drawing.Color.Transparent
        Me.chkShowAssignedBy.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowAssignedBy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowAssignedBy.Location = New System.Drawing.Point(16, 72)
        Me.chkShowAssignedBy.Name = "chkShowAssignedBy"
        Me.chkShowAssignedBy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowAssignedBy.Size = New System.Drawing.Size(279, 21)
        Me.chkShowAssignedBy.TabIndex = 42
        Me.chkShowAssignedBy.Text = "Display the 'Assigned by' attribute on items"
        Me.chkShowAssignedBy.UseVisualStyleBackColor = False
        '
        'chkShowAssignedEvents
        '
        Me.chkShowAssignedEvents.AutoSize = True
        Me.chkShowAssignedEvents.BackColor = System.Drawing.Color.Transparent
        Me.chkShowAssignedEvents.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowAssignedEvents.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowAssignedEvents.Location = New System.Drawing.Point(16, 48)
        Me.chkShowAssignedEvents.Name = "chkShowAssignedEvents"
        Me.chkShowAssignedEvents.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowAssignedEvents.Size = New System.Drawing.Size(297, 21)
        Me.chkShowAssignedEvents.TabIndex = 7
        Me.chkShowAssignedEvents.Text = "Display the 'Assigned or Created by Me' items"
        Me.chkShowAssignedEvents.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(16, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(293, 17)
        Me.Label6.TabIndex = 74
        Me.Label6.Text = "These settings apply to Day and Week views only"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.Color.Transparent
        Me.Frame4.Controls.Add(Me.chkStartOnMonday)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(18, 108)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(530, 65)
        Me.Frame4.TabIndex = 8
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Month Views"
        '
        'chkStartOnMonday
        '
        Me.chkStartOnMonday.AutoSize = True
        Me.chkStartOnMonday.BackColor = System.Drawing.Color.Transparent
        Me.chkStartOnMonday.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkStartOnMonday.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkStartOnMonday.Location = New System.Drawing.Point(16, 24)
        Me.chkStartOnMonday.Name = "chkStartOnMonday"
        Me.chkStartOnMonday.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkStartOnMonday.Size = New System.Drawing.Size(227, 21)
        Me.chkStartOnMonday.TabIndex = 5
        Me.chkStartOnMonday.Text = "Display weeks starting on Monday"
        Me.chkStartOnMonday.UseVisualStyleBackColor = False
        '
        'TabAppts
        '
        Me.TabAppts.Controls.Add(Me.cboApptDur)
        Me.TabAppts.Controls.Add(Me.chkNewApptStartTimeAlert)
        Me.TabAppts.Controls.Add(Me.chkShow24HourClock)
        Me.TabAppts.Controls.Add(Me.cboSchedEnd)
        Me.TabAppts.Controls.Add(Me.cboSchedInt)
        Me.TabAppts.Controls.Add(Me.cboSchedStart)
        Me.TabAppts.Controls.Add(Me.Label5)
        Me.TabAppts.Controls.Add(Me.Label3)
        Me.TabAppts.Controls.Add(Me.Label2)
        Me.TabAppts.Controls.Add(Me.Label1)
        Me.TabAppts.Location = New System.Drawing.Point(4, 26)
        Me.TabAppts.Name = "TabAppts"
        Me.TabAppts.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAppts.Size = New System.Drawing.Size(574, 335)
        Me.TabAppts.TabIndex = 1
        Me.TabAppts.Text = "Appointments"
        Me.TabAppts.UseVisualStyleBackColor = True
        '
        'cboApptDur
        '
        Me.cboApptDur.BackColor = System.Drawing.SystemColors.Window
        Me.cboApptDur.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboApptDur.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboApptDur.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboApptDur.Location = New System.Drawing.Point(343, 60)
        Me.cboApptDur.Name = "cboApptDur"
        Me.cboApptDur.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboApptDur.Size = New System.Drawing.Size(89, 25)
        Me.cboApptDur.TabIndex = 32
        '
        'chkNewApptStartTimeAlert
        '
        Me.chkNewApptStartTimeAlert.AutoSize = True
        Me.chkNewApptStartTimeAlert.BackColor = System.Drawing.Color.Transparent
        Me.chkNewApptStartTimeAlert.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNewApptStartTimeAlert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNewApptStartTimeAlert.Location = New System.Drawing.Point(80, 91)
        Me.chkNewApptStartTimeAlert.Name = "chkNewApptStartTimeAlert"
        Me.chkNewApptStartTimeAlert.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNewApptStartTimeAlert.Size = New System.Drawing.Size(384, 21)
        Me.chkNewApptStartTimeAlert.TabIndex = 23
        Me.chkNewApptStartTimeAlert.Text = "Alert me when I don't change a New Appointment Start Time "
        Me.chkNewApptStartTimeAlert.UseVisualStyleBackColor = False
        '
        'chkShow24HourClock
        '
        Me.chkShow24HourClock.AutoSize = True
        Me.chkShow24HourClock.BackColor = System.Drawing.Color.Transparent
        Me.chkShow24HourClock.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShow24HourClock.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShow24HourClock.Location = New System.Drawing.Point(80, 235)
        Me.chkShow24HourClock.Name = "chkShow24HourClock"
        Me.chkShow24HourClock.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShow24HourClock.Size = New System.Drawing.Size(347, 21)
        Me.chkShow24HourClock.TabIndex = 30
        Me.chkShow24HourClock.Text = "Show 24 Hour Clock (00-23 rather than 1pm, 2pm. etc.)"
        Me.chkShow24HourClock.UseVisualStyleBackColor = False
        '
        'cboSchedEnd
        '
        Me.cboSchedEnd.BackColor = System.Drawing.SystemColors.Window
        Me.cboSchedEnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSchedEnd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSchedEnd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSchedEnd.Location = New System.Drawing.Point(344, 159)
        Me.cboSchedEnd.Name = "cboSchedEnd"
        Me.cboSchedEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSchedEnd.Size = New System.Drawing.Size(89, 25)
        Me.cboSchedEnd.TabIndex = 27
        '
        'cboSchedInt
        '
        Me.cboSchedInt.BackColor = System.Drawing.SystemColors.Window
        Me.cboSchedInt.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSchedInt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSchedInt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSchedInt.Location = New System.Drawing.Point(344, 187)
        Me.cboSchedInt.Name = "cboSchedInt"
        Me.cboSchedInt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSchedInt.Size = New System.Drawing.Size(89, 25)
        Me.cboSchedInt.TabIndex = 29
        '
        'cboSchedStart
        '
        Me.cboSchedStart.BackColor = System.Drawing.SystemColors.Window
        Me.cboSchedStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSchedStart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSchedStart.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSchedStart.Location = New System.Drawing.Point(344, 131)
        Me.cboSchedStart.Name = "cboSchedStart"
        Me.cboSchedStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSchedStart.Size = New System.Drawing.Size(89, 25)
        Me.cboSchedStart.TabIndex = 25
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(48, 162)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(289, 25)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Display Day View Full Schedule Ending Time"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(48, 191)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(289, 25)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Display Day View Full Schedule Time Intervals"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(48, 135)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(289, 25)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Display Day View Full Schedule Starting Time"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(24, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(313, 25)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "New Appointment Default Duration (in minutes)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TabTasks
        '
        Me.TabTasks.Controls.Add(Me.spinTodayTaskDaysAheadCount)
        Me.TabTasks.Controls.Add(Me.spinTodayTaskDaysBackCount)
        Me.TabTasks.Controls.Add(Me.chkShowTodayTaskDaysAhead)
        Me.TabTasks.Controls.Add(Me.chkShowTodayTaskDaysBack)
        Me.TabTasks.Controls.Add(Me.chkShowSubPriority)
        Me.TabTasks.Controls.Add(Me.chkShowMediumPriority)
        Me.TabTasks.Controls.Add(Me.Label10)
        Me.TabTasks.Controls.Add(Me.Label9)
        Me.TabTasks.Controls.Add(Me.Label8)
        Me.TabTasks.Location = New System.Drawing.Point(4, 26)
        Me.TabTasks.Name = "TabTasks"
        Me.TabTasks.Size = New System.Drawing.Size(574, 335)
        Me.TabTasks.TabIndex = 2
        Me.TabTasks.Text = "Tasks"
        Me.TabTasks.UseVisualStyleBackColor = True
        '
        'spinTodayTaskDaysAheadCount
        '
        Me.spinTodayTaskDaysAheadCount.Location = New System.Drawing.Point(304, 218)
        Me.spinTodayTaskDaysAheadCount.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.spinTodayTaskDaysAheadCount.Name = "spinTodayTaskDaysAheadCount"
        Me.spinTodayTaskDaysAheadCount.Size = New System.Drawing.Size(61, 25)
        Me.spinTodayTaskDaysAheadCount.TabIndex = 83
        Me.spinTodayTaskDaysAheadCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'spinTodayTaskDaysBackCount
        '
        Me.spinTodayTaskDaysBackCount.Location = New System.Drawing.Point(304, 178)
        Me.spinTodayTaskDaysBackCount.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.spinTodayTaskDaysBackCount.Name = "spinTodayTaskDaysBackCount"
        Me.spinTodayTaskDaysBackCount.Size = New System.Drawing.Size(61, 25)
        Me.spinTodayTaskDaysBackCount.TabIndex = 81
        Me.spinTodayTaskDaysBackCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkShowTodayTaskDaysAhead
        '
        Me.chkShowTodayTaskDaysAhead.AutoSize = True
        Me.chkShowTodayTaskDaysAhead.BackColor = System.Drawing.Color.Transparent
        Me.chkShowTodayTaskDaysAhead.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowTodayTaskDaysAhead.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowTodayTaskDaysAhead.Location = New System.Drawing.Point(72, 219)
        Me.chkShowTodayTaskDaysAhead.Name = "chkShowTodayTaskDaysAhead"
        Me.chkShowTodayTaskDaysAhead.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowTodayTaskDaysAhead.Size = New System.Drawing.Size(197, 21)
        Me.chkShowTodayTaskDaysAhead.TabIndex = 82
        Me.chkShowTodayTaskDaysAhead.Text = "Show Upcoming Future Tasks"
        Me.chkShowTodayTaskDaysAhead.UseVisualStyleBackColor = False
        '
        'chkShowTodayTaskDaysBack
        '
        Me.chkShowTodayTaskDaysBack.AutoSize = True
        Me.chkShowTodayTaskDaysBack.BackColor = System.Drawing.Color.Transparent
        Me.chkShowTodayTaskDaysBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowTodayTaskDaysBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowTodayTaskDaysBack.Location = New System.Drawing.Point(72, 179)
        Me.chkShowTodayTaskDaysBack.Name = "chkShowTodayTaskDaysBack"
        Me.chkShowTodayTaskDaysBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowTodayTaskDaysBack.Size = New System.Drawing.Size(223, 21)
        Me.chkShowTodayTaskDaysBack.TabIndex = 80
        Me.chkShowTodayTaskDaysBack.Text = "Show Previously Completed Tasks"
        Me.chkShowTodayTaskDaysBack.UseVisualStyleBackColor = False
        '
        'chkShowSubPriority
        '
        Me.chkShowSubPriority.AutoSize = True
        Me.chkShowSubPriority.BackColor = System.Drawing.Color.Transparent
        Me.chkShowSubPriority.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowSubPriority.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowSubPriority.Location = New System.Drawing.Point(72, 107)
        Me.chkShowSubPriority.Name = "chkShowSubPriority"
        Me.chkShowSubPriority.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowSubPriority.Size = New System.Drawing.Size(217, 21)
        Me.chkShowSubPriority.TabIndex = 79
        Me.chkShowSubPriority.Text = "Display Subpriority Value (00-99)"
        Me.chkShowSubPriority.UseVisualStyleBackColor = False
        '
        'chkShowMediumPriority
        '
        Me.chkShowMediumPriority.AutoSize = True
        Me.chkShowMediumPriority.BackColor = System.Drawing.Color.Transparent
        Me.chkShowMediumPriority.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowMediumPriority.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowMediumPriority.Location = New System.Drawing.Point(72, 75)
        Me.chkShowMediumPriority.Name = "chkShowMediumPriority"
        Me.chkShowMediumPriority.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowMediumPriority.Size = New System.Drawing.Size(259, 21)
        Me.chkShowMediumPriority.TabIndex = 78
        Me.chkShowMediumPriority.Text = "Display the 'B' on Medium Priority Tasks"
        Me.chkShowMediumPriority.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(371, 222)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(77, 17)
        Me.Label10.TabIndex = 86
        Me.Label10.Text = "Days Ahead"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(371, 182)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(66, 17)
        Me.Label9.TabIndex = 85
        Me.Label9.Text = "Days Back"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(56, 147)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(242, 17)
        Me.Label8.TabIndex = 84
        Me.Label8.Text = "When viewing Today's Tasks in Day View"
        '
        'TabReminders
        '
        Me.TabReminders.Controls.Add(Me.Frame6)
        Me.TabReminders.Controls.Add(Me.Frame2)
        Me.TabReminders.Location = New System.Drawing.Point(4, 26)
        Me.TabReminders.Name = "TabReminders"
        Me.TabReminders.Size = New System.Drawing.Size(574, 335)
        Me.TabReminders.TabIndex = 3
        Me.TabReminders.Text = "Reminders"
        Me.TabReminders.UseVisualStyleBackColor = True
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.Color.Transparent
        Me.Frame6.Controls.Add(Me.cboRemBefore)
        Me.Frame6.Controls.Add(Me.cboRemMin)
        Me.Frame6.Controls.Add(Me.cboRemHour)
        Me.Frame6.Controls.Add(Me.cboRemDay)
        Me.Frame6.Controls.Add(Me.chkNewReminderRelative)
        Me.Frame6.Controls.Add(Me.Label7)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(18, 222)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(530, 97)
        Me.Frame6.TabIndex = 35
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "New Reminders for Appointments"
        '
        'cboRemBefore
        '
        Me.cboRemBefore.BackColor = System.Drawing.SystemColors.Window
        Me.cboRemBefore.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboRemBefore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRemBefore.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboRemBefore.Location = New System.Drawing.Point(384, 61)
        Me.cboRemBefore.Name = "cboRemBefore"
        Me.cboRemBefore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboRemBefore.Size = New System.Drawing.Size(81, 25)
        Me.cboRemBefore.TabIndex = 38
        '
        'cboRemMin
        '
        Me.cboRemMin.BackColor = System.Drawing.SystemColors.Window
        Me.cboRemMin.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboRemMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRemMin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboRemMin.Location = New System.Drawing.Point(280, 61)
        Me.cboRemMin.Name = "cboRemMin"
        Me.cboRemMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboRemMin.Size = New System.Drawing.Size(97, 25)
        Me.cboRemMin.TabIndex = 37
        '
        'cboRemHour
        '
        Me.cboRemHour.BackColor = System.Drawing.SystemColors.Window
        Me.cboRemHour.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboRemHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRemHour.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboRemHour.Location = New System.Drawing.Point(184, 61)
        Me.cboRemHour.Name = "cboRemHour"
        Me.cboRemHour.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboRemHour.Size = New System.Drawing.Size(89, 25)
        Me.cboRemHour.TabIndex = 36
        '
        'cboRemDay
        '
        Me.cboRemDay.BackColor = System.Drawing.SystemColors.Window
        Me.cboRemDay.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboRemDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRemDay.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboRemDay.Location = New System.Drawing.Point(96, 61)
        Me.cboRemDay.Name = "cboRemDay"
        Me.cboRemDay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboRemDay.Size = New System.Drawing.Size(81, 25)
        Me.cboRemDay.TabIndex = 35
        '
        'chkNewReminderRelative
        '
        Me.chkNewReminderRelative.AutoSize = True
        Me.chkNewReminderRelative.BackColor = System.Drawing.Color.Transparent
        Me.chkNewReminderRelative.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNewReminderRelative.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNewReminderRelative.Location = New System.Drawing.Point(32, 26)
        Me.chkNewReminderRelative.Name = "chkNewReminderRelative"
        Me.chkNewReminderRelative.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNewReminderRelative.Size = New System.Drawing.Size(299, 21)
        Me.chkNewReminderRelative.TabIndex = 33
        Me.chkNewReminderRelative.Text = "Show as Relative Time (e.g. 15 minutes before)"
        Me.chkNewReminderRelative.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(17, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(62, 17)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "Default is"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.Transparent
        Me.Frame2.Controls.Add(Me.btnPlayAlarm)
        Me.Frame2.Controls.Add(Me.optSound0)
        Me.Frame2.Controls.Add(Me.optSound1)
        Me.Frame2.Controls.Add(Me.optSound2)
        Me.Frame2.Controls.Add(Me.cmdBrowse)
        Me.Frame2.Controls.Add(Me.lblSoundFile)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(18, 11)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(530, 188)
        Me.Frame2.TabIndex = 34
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Sound For Reminders"
        '
        'btnPlayAlarm
        '
        Me.btnPlayAlarm.Location = New System.Drawing.Point(135, 127)
        Me.btnPlayAlarm.Name = "btnPlayAlarm"
        Me.btnPlayAlarm.Size = New System.Drawing.Size(73, 32)
        Me.btnPlayAlarm.TabIndex = 31
        Me.btnPlayAlarm.Text = "&Play"
        Me.btnPlayAlarm.UseVisualStyleBackColor = True
        '
        'optSound0
        '
        Me.optSound0.AutoSize = True
        Me.optSound0.BackColor = System.Drawing.Color.Transparent
        Me.optSound0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSound0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSound0.Location = New System.Drawing.Point(40, 32)
        Me.optSound0.Name = "optSound0"
        Me.optSound0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSound0.Size = New System.Drawing.Size(85, 21)
        Me.optSound0.TabIndex = 27
        Me.optSound0.TabStop = True
        Me.optSound0.Text = "No Sound"
        Me.optSound0.UseVisualStyleBackColor = False
        '
        'optSound1
        '
        Me.optSound1.AutoSize = True
        Me.optSound1.BackColor = System.Drawing.Color.Transparent
        Me.optSound1.Checked = True
        Me.optSound1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSound1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSound1.Location = New System.Drawing.Point(40, 64)
        Me.optSound1.Name = "optSound1"
        Me.optSound1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSound1.Size = New System.Drawing.Size(163, 21)
        Me.optSound1.TabIndex = 28
        Me.optSound1.TabStop = True
        Me.optSound1.Text = "Default Windows 'Beep'"
        Me.optSound1.UseVisualStyleBackColor = False
        '
        'optSound2
        '
        Me.optSound2.AutoSize = True
        Me.optSound2.BackColor = System.Drawing.Color.Transparent
        Me.optSound2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSound2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSound2.Location = New System.Drawing.Point(40, 96)
        Me.optSound2.Name = "optSound2"
        Me.optSound2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSound2.Size = New System.Drawing.Size(181, 21)
        Me.optSound2.TabIndex = 29
        Me.optSound2.TabStop = True
        Me.optSound2.Text = "Selected Sound File below:"
        Me.optSound2.UseVisualStyleBackColor = False
        '
        'cmdBrowse
        '
        Me.cmdBrowse.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBrowse.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBrowse.Location = New System.Drawing.Point(56, 127)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBrowse.Size = New System.Drawing.Size(73, 32)
        Me.cmdBrowse.TabIndex = 30
        Me.cmdBrowse.Text = "&Browse"
        Me.cmdBrowse.UseVisualStyleBackColor = True
        '
        'lblSoundFile
        '
        Me.lblSoundFile.AutoSize = True
        Me.lblSoundFile.BackColor = System.Drawing.Color.Transparent
        Me.lblSoundFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSoundFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSoundFile.Location = New System.Drawing.Point(217, 132)
        Me.lblSoundFile.Name = "lblSoundFile"
        Me.lblSoundFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSoundFile.Size = New System.Drawing.Size(143, 17)
        Me.lblSoundFile.TabIndex = 31
        Me.lblSoundFile.Text = "No Sound File Selected"
        '
        'TabDefaultView
        '
        Me.TabDefaultView.Controls.Add(Me.fraDefaultCal)
        Me.TabDefaultView.Controls.Add(Me.Frame5)
        Me.TabDefaultView.Location = New System.Drawing.Point(4, 26)
        Me.TabDefaultView.Name = "TabDefaultView"
        Me.TabDefaultView.Size = New System.Drawing.Size(574, 335)
        Me.TabDefaultView.TabIndex = 4
        Me.TabDefaultView.Text = "Default View"
        Me.TabDefaultView.UseVisualStyleBackColor = True
        '
        'fraDefaultCal
        '
        Me.fraDefaultCal.BackColor = System.Drawing.Color.Transparent
        Me.fraDefaultCal.Controls.Add(Me.cboProxies)
        Me.fraDefaultCal.Controls.Add(Me.optDefaultCal1)
        Me.fraDefaultCal.Controls.Add(Me.optDefaultCal0)
        Me.fraDefaultCal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDefaultCal.Location = New System.Drawing.Point(18, 159)
        Me.fraDefaultCal.Name = "fraDefaultCal"
        Me.fraDefaultCal.Padding = New System.Windows.Forms.Padding(0)
        Me.fraDefaultCal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDefaultCal.Size = New System.Drawing.Size(530, 160)
        Me.fraDefaultCal.TabIndex = 54
        Me.fraDefaultCal.TabStop = False
        Me.fraDefaultCal.Text = "Default Calendar on Startup"
        '
        'cboProxies
        '
        Me.cboProxies.BackColor = System.Drawing.SystemColors.Window
        Me.cboProxies.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboProxies.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProxies.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboProxies.Location = New System.Drawing.Point(56, 89)
        Me.cboProxies.Name = "cboProxies"
        Me.cboProxies.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboProxies.Size = New System.Drawing.Size(225, 25)
        Me.cboProxies.TabIndex = 56
        '
        'optDefaultCal1
        '
        Me.optDefaultCal1.AutoSize = True
        Me.optDefaultCal1.BackColor = System.Drawing.Color.Transparent
        Me.optDefaultCal1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDefaultCal1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optDefaultCal1.Location = New System.Drawing.Point(16, 54)
        Me.optDefaultCal1.Name = "optDefaultCal1"
        Me.optDefaultCal1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optDefaultCal1.Size = New System.Drawing.Size(279, 21)
        Me.optDefaultCal1.TabIndex = 54
        Me.optDefaultCal1.TabStop = True
        Me.optDefaultCal1.Text = "Always Start in the selected Calendar below"
        Me.optDefaultCal1.UseVisualStyleBackColor = False
        '
        'optDefaultCal0
        '
        Me.optDefaultCal0.AutoSize = True
        Me.optDefaultCal0.BackColor = System.Drawing.Color.Transparent
        Me.optDefaultCal0.Checked = True
        Me.optDefaultCal0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDefaultCal0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optDefaultCal0.Location = New System.Drawing.Point(16, 24)
        Me.optDefaultCal0.Name = "optDefaultCal0"
        Me.optDefaultCal0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optDefaultCal0.Size = New System.Drawing.Size(328, 21)
        Me.optDefaultCal0.TabIndex = 53
        Me.optDefaultCal0.TabStop = True
        Me.optDefaultCal0.Text = "The same one as the last time I was in the Calendar."
        Me.optDefaultCal0.UseVisualStyleBackColor = False
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.Color.Transparent
        Me.Frame5.Controls.Add(Me.optDefaultView6)
        Me.Frame5.Controls.Add(Me.optDefaultView5)
        Me.Frame5.Controls.Add(Me.optDefaultView4)
        Me.Frame5.Controls.Add(Me.optDefaultView3)
        Me.Frame5.Controls.Add(Me.optDefaultView2)
        Me.Frame5.Controls.Add(Me.optDefaultView1)
        Me.Frame5.Controls.Add(Me.optDefaultView0)
        Me.Frame5.Controls.Add(Me.Label4)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(18, 11)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(530, 138)
        Me.Frame5.TabIndex = 53
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Default View on Startup"
        '
        'optDefaultView6
        '
        Me.optDefaultView6.AutoSize = True
        Me.optDefaultView6.BackColor = System.Drawing.Color.Transparent
        Me.optDefaultView6.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDefaultView6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optDefaultView6.Location = New System.Drawing.Point(240, 106)
        Me.optDefaultView6.Name = "optDefaultView6"
        Me.optDefaultView6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optDefaultView6.Size = New System.Drawing.Size(156, 21)
        Me.optDefaultView6.TabIndex = 52
        Me.optDefaultView6.TabStop = True
        Me.optDefaultView6.Text = "Day View - Appts Only"
        Me.optDefaultView6.UseVisualStyleBackColor = False
        '
        'optDefaultView5
        '
        Me.optDefaultView5.AutoSize = True
        Me.optDefaultView5.BackColor = System.Drawing.Color.Transparent
        Me.optDefaultView5.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDefaultView5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optDefaultView5.Location = New System.Drawing.Point(16, 106)
        Me.optDefaultView5.Name = "optDefaultView5"
        Me.optDefaultView5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optDefaultView5.Size = New System.Drawing.Size(153, 21)
        Me.optDefaultView5.TabIndex = 51
        Me.optDefaultView5.TabStop = True
        Me.optDefaultView5.Text = "Day View - Tasks Only"
        Me.optDefaultView5.UseVisualStyleBackColor = False
        '
        'optDefaultView4
        '
        Me.optDefaultView4.AutoSize = True
        Me.optDefaultView4.BackColor = System.Drawing.Color.Transparent
        Me.optDefaultView4.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDefaultView4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optDefaultView4.Location = New System.Drawing.Point(352, 75)
        Me.optDefaultView4.Name = "optDefaultView4"
        Me.optDefaultView4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optDefaultView4.Size = New System.Drawing.Size(82, 21)
        Me.optDefaultView4.TabIndex = 50
        Me.optDefaultView4.TabStop = True
        Me.optDefaultView4.Text = "Year View"
        Me.optDefaultView4.UseVisualStyleBackColor = False
        '
        'optDefaultView3
        '
        Me.optDefaultView3.AutoSize = True
        Me.optDefaultView3.BackColor = System.Drawing.Color.Transparent
        Me.optDefaultView3.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDefaultView3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optDefaultView3.Location = New System.Drawing.Point(240, 75)
        Me.optDefaultView3.Name = "optDefaultView3"
        Me.optDefaultView3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optDefaultView3.Size = New System.Drawing.Size(95, 21)
        Me.optDefaultView3.TabIndex = 49
        Me.optDefaultView3.TabStop = True
        Me.optDefaultView3.Text = "Month View"
        Me.optDefaultView3.UseVisualStyleBackColor = False
        '
        'optDefaultView2
        '
        Me.optDefaultView2.AutoSize = True
        Me.optDefaultView2.BackColor = System.Drawing.Color.Transparent
        Me.optDefaultView2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDefaultView2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optDefaultView2.Location = New System.Drawing.Point(128, 75)
        Me.optDefaultView2.Name = "optDefaultView2"
        Me.optDefaultView2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optDefaultView2.Size = New System.Drawing.Size(88, 21)
        Me.optDefaultView2.TabIndex = 48
        Me.optDefaultView2.TabStop = True
        Me.optDefaultView2.Text = "Week View"
        Me.optDefaultView2.UseVisualStyleBackColor = False
        '
        'optDefaultView1
        '
        Me.optDefaultView1.AutoSize = True
        Me.optDefaultView1.BackColor = System.Drawing.Color.Transparent
        Me.optDefaultView1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDefaultView1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optDefaultView1.Location = New System.Drawing.Point(16, 75)
        Me.optDefaultView1.Name = "optDefaultView1"
        Me.optDefaultView1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optDefaultView1.Size = New System.Drawing.Size(79, 21)
        Me.optDefaultView1.TabIndex = 47
        Me.optDefaultView1.TabStop = True
        Me.optDefaultView1.Text = "Day View"
        Me.optDefaultView1.UseVisualStyleBackColor = False
        '
        'optDefaultView0
        '
        Me.optDefaultView0.AutoSize = True
        Me.optDefaultView0.BackColor = System.Drawing.Color.Transparent
        Me.optDefaultView0.Checked = True
        Me.optDefaultView0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDefaultView0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optDefaultView0.Location = New System.Drawing.Point(16, 24)
        Me.optDefaultView0.Name = "optDefaultView0"
        Me.optDefaultView0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optDefaultView0.Size = New System.Drawing.Size(328, 21)
        Me.optDefaultView0.TabIndex = 46
        Me.optDefaultView0.TabStop = True
        Me.optDefaultView0.Text = "The same one as the last time I was in the Calendar."
        Me.optDefaultView0.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(117, 17)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "Or, Always Start in:"
        '
        'TabContacts
        '
        Me.TabContacts.Controls.Add(Me.chkShowContactsSeparateColumn)
        Me.TabContacts.Controls.Add(Me.chkShowContactsSeparateDay)
        Me.TabContacts.Controls.Add(Me.chkShowContactsSeparateWeek)
        Me.TabContacts.Location = New System.Drawing.Point(4, 26)
        Me.TabContacts.Name = "TabContacts"
        Me.TabContacts.Size = New System.Drawing.Size(574, 335)
        Me.TabContacts.TabIndex = 5
        Me.TabContacts.Text = "Contacts"
        Me.TabContacts.UseVisualStyleBackColor = True
        '
        'chkShowContactsSeparateColumn
        '
        Me.chkShowContactsSeparateColumn.AutoSize = True
        Me.chkShowContactsSeparateColumn.BackColor = System.Drawing.Color.Transparent
        Me.chkShowContactsSeparateColumn.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowContactsSeparateColumn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowContactsSeparateColumn.Location = New System.Drawing.Point(39, 132)
        Me.chkShowContactsSeparateColumn.Name = "chkShowContactsSeparateColumn"
        Me.chkShowContactsSeparateColumn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowContactsSeparateColumn.Size = New System.Drawing.Size(393, 21)
        Me.chkShowContactsSeparateColumn.TabIndex = 65
        Me.chkShowContactsSeparateColumn.Text = "Multiple Calendar View: Display Contacts in a Separate Column"
        Me.chkShowContactsSeparateColumn.UseVisualStyleBackColor = False
        '
        'chkShowContactsSeparateDay
        '
        Me.chkShowContactsSeparateDay.AutoSize = True
        Me.chkShowContactsSeparateDay.BackColor = System.Drawing.Color.Transparent
        Me.chkShowContactsSeparateDay.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowContactsSeparateDay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowContactsSeparateDay.Location = New System.Drawing.Point(39, 64)
        Me.chkShowContactsSeparateDay.Name = "chkShowContactsSeparateDay"
        Me.chkShowContactsSeparateDay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowContactsSeparateDay.Size = New System.Drawing.Size(312, 21)
        Me.chkShowContactsSeparateDay.TabIndex = 63
        Me.chkShowContactsSeparateDay.Text = "Day View: Display Contacts in a Separate Column"
        Me.chkShowContactsSeparateDay.UseVisualStyleBackColor = False
        '
        'chkShowContactsSeparateWeek
        '
        Me.chkShowContactsSeparateWeek.AutoSize = True
        Me.chkShowContactsSeparateWeek.BackColor = System.Drawing.Color.Transparent
        Me.chkShowContactsSeparateWeek.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowContactsSeparateWeek.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowContactsSeparateWeek.Location = New System.Drawing.Point(39, 98)
        Me.chkShowContactsSeparateWeek.Name = "chkShowContactsSeparateWeek"
        Me.chkShowContactsSeparateWeek.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowContactsSeparateWeek.Size = New System.Drawing.Size(321, 21)
        Me.chkShowContactsSeparateWeek.TabIndex = 64
        Me.chkShowContactsSeparateWeek.Text = "Week View: Display Contacts in a Separate Column"
        Me.chkShowContactsSeparateWeek.UseVisualStyleBackColor = False
        '
        'TabCategories
        '
        Me.TabCategories.Controls.Add(Me.chkShowCatsWeek)
        Me.TabCategories.Controls.Add(Me.chkShowCatsDay)
        Me.TabCategories.Controls.Add(Me.chkShowCatsColumn)
        Me.TabCategories.Location = New System.Drawing.Point(4, 26)
        Me.TabCategories.Name = "TabCategories"
        Me.TabCategories.Size = New System.Drawing.Size(574, 335)
        Me.TabCategories.TabIndex = 6
        Me.TabCategories.Text = "Categories"
        Me.TabCategories.UseVisualStyleBackColor = True
        '
        'chkShowCatsWeek
        '
        Me.chkShowCatsWeek.AutoSize = True
        Me.chkShowCatsWeek.BackColor = System.Drawing.Color.Transparent
        Me.chkShowCatsWeek.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowCatsWeek.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowCatsWeek.Location = New System.Drawing.Point(39, 98)
        Me.chkShowCatsWeek.Name = "chkShowCatsWeek"
        Me.chkShowCatsWeek.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowCatsWeek.Size = New System.Drawing.Size(298, 21)
        Me.chkShowCatsWeek.TabIndex = 68
        Me.chkShowCatsWeek.Text = "Week View: Display Categories with each Event"
        Me.chkShowCatsWeek.UseVisualStyleBackColor = False
        '
        'chkShowCatsDay
        '
        Me.chkShowCatsDay.AutoSize = True
        Me.chkShowCatsDay.BackColor = System.Drawing.Color.Transparent
        Me.chkShowCatsDay.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowCatsDay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowCatsDay.Location = New System.Drawing.Point(39, 64)
        Me.chkShowCatsDay.Name = "chkShowCatsDay"
        Me.chkShowCatsDay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowCatsDay.Size = New System.Drawing.Size(289, 21)
        Me.chkShowCatsDay.TabIndex = 67
        Me.chkShowCatsDay.Text = "Day View: Display Categories with each Event"
        Me.chkShowCatsDay.UseVisualStyleBackColor = False
        '
        'chkShowCatsColumn
        '
        Me.chkShowCatsColumn.AutoSize = True
        Me.chkShowCatsColumn.BackColor = System.Drawing.Color.Transparent
        Me.chkShowCatsColumn.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowCatsColumn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowCatsColumn.Location = New System.Drawing.Point(39, 132)
        Me.chkShowCatsColumn.Name = "chkShowCatsColumn"
        Me.chkShowCatsColumn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowCatsColumn.Size = New System.Drawing.Size(370, 21)
        Me.chkShowCatsColumn.TabIndex = 69
        Me.chkShowCatsColumn.Text = "Multiple Calendar View: Display Categories with each Event"
        Me.chkShowCatsColumn.UseVisualStyleBackColor = False
        '
        'TabComments
        '
        Me.TabComments.Controls.Add(Me.Label13)
        Me.TabComments.Controls.Add(Me.Label12)
        Me.TabComments.Controls.Add(Me.Label11)
        Me.TabComments.Controls.Add(Me.cboCommentColumn)
        Me.TabComments.Controls.Add(Me.cboCommentWeek)
        Me.TabComments.Controls.Add(Me.cboCommentDay)
        Me.TabComments.Location = New System.Drawing.Point(4, 26)
        Me.TabComments.Name = "TabComments"
        Me.TabComments.Size = New System.Drawing.Size(574, 335)
        Me.TabComments.TabIndex = 7
        Me.TabComments.Text = "Comments"
        Me.TabComments.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(91, 209)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(142, 17)
        Me.Label13.TabIndex = 85
        Me.Label13.Text = "Multiple Calendar View"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(91, 131)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 17)
        Me.Label12.TabIndex = 84
        Me.Label12.Text = "Week View"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(91, 53)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(61, 17)
        Me.Label11.TabIndex = 83
        Me.Label11.Text = "Day View"
        '
        'cboCommentColumn
        '
        Me.cboCommentColumn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCommentColumn.FormattingEnabled = True
        Me.cboCommentColumn.Items.AddRange(New Object() {"Display a 'Comment' link", "Display the comment text instead of the link"})
        Me.cboCommentColumn.Location = New System.Drawing.Point(84, 232)
        Me.cboCommentColumn.Name = "cboCommentColumn"
        Me.cboCommentColumn.Size = New System.Drawing.Size(318, 25)
        Me.cboCommentColumn.TabIndex = 82
        '
        'cboCommentWeek
        '
        Me.cboCommentWeek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCommentWeek.FormattingEnabled = True
        Me.cboCommentWeek.Items.AddRange(New Object() {"Display a 'Comment' link", "Display the comment text instead of the link"})
        Me.cboCommentWeek.Location = New System.Drawing.Point(84, 154)
        Me.cboCommentWeek.Name = "cboCommentWeek"
        Me.cboCommentWeek.Size = New System.Drawing.Size(318, 25)
        Me.cboCommentWeek.TabIndex = 81
        '
        'cboCommentDay
        '
        Me.cboCommentDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCommentDay.FormattingEnabled = True
        Me.cboCommentDay.Items.AddRange(New Object() {"Display a 'Comment' link", "Display the comment text instead of the link"})
        Me.cboCommentDay.Location = New System.Drawing.Point(84, 76)
        Me.cboCommentDay.Name = "cboCommentDay"
        Me.cboCommentDay.Size = New System.Drawing.Size(318, 25)
        Me.cboCommentDay.TabIndex = 80
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(596, 48)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 60
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(596, 8)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(81, 33)
        Me.cmdSave.TabIndex = 59
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'frmPrefDisplay3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(684, 381)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrefDisplay3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calendar Preferences"
        Me.TabControl1.ResumeLayout(False)
        Me.TabDisplay.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.TabAppts.ResumeLayout(False)
        Me.TabAppts.PerformLayout()
        Me.TabTasks.ResumeLayout(False)
        Me.TabTasks.PerformLayout()
        CType(Me.spinTodayTaskDaysAheadCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinTodayTaskDaysBackCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabReminders.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.TabDefaultView.ResumeLayout(False)
        Me.fraDefaultCal.ResumeLayout(False)
        Me.fraDefaultCal.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.TabContacts.ResumeLayout(False)
        Me.TabContacts.PerformLayout()
        Me.TabCategories.ResumeLayout(False)
        Me.TabCategories.PerformLayout()
        Me.TabComments.ResumeLayout(False)
        Me.TabComments.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents TabControl1 As TabControl
    Private WithEvents TabDisplay As TabPage
    Private WithEvents TabAppts As TabPage
    Private WithEvents TabTasks As TabPage
    Private WithEvents TabReminders As TabPage
    Private WithEvents TabDefaultView As TabPage
    Private WithEvents TabContacts As TabPage
    Private WithEvents TabCategories As TabPage
    Private WithEvents TabComments As TabPage
    Private WithEvents Frame6 As GroupBox
    Private WithEvents cboRemBefore As ComboBox
    Private WithEvents cboRemMin As ComboBox
    Private WithEvents cboRemHour As ComboBox
    Private WithEvents cboRemDay As ComboBox
    Private WithEvents chkNewReminderRelative As CheckBox
    Private WithEvents Label7 As Label
    Private WithEvents Frame2 As GroupBox
    Private WithEvents btnPlayAlarm As Button
    Private WithEvents optSound0 As RadioButton
    Private WithEvents optSound1 As RadioButton
    Private WithEvents optSound2 As RadioButton
    Private WithEvents cmdBrowse As Button
    Private WithEvents lblSoundFile As Label
    Private WithEvents Frame1 As GroupBox
    Private WithEvents chkShowDaysFromToday As CheckBox
    Private WithEvents chkShowDaysFromJan1 As CheckBox
    Private WithEvents Frame3 As GroupBox
    Private WithEvents chkShowCreatedBy As CheckBox
    Private WithEvents chkShowAssignedBy As CheckBox
    Private WithEvents chkShowAssignedEvents As CheckBox
    Private WithEvents Label6 As Label
    Private WithEvents Frame4 As GroupBox
    Private WithEvents chkStartOnMonday As CheckBox
    Private WithEvents chkNewApptStartTimeAlert As CheckBox
    Private WithEvents chkShow24HourClock As CheckBox
    Private WithEvents cboSchedEnd As ComboBox
    Private WithEvents cboSchedInt As ComboBox
    Private WithEvents cboSchedStart As ComboBox
    Private WithEvents Label5 As Label
    Private WithEvents Label3 As Label
    Private WithEvents Label2 As Label
    Private WithEvents Label1 As Label
    Private WithEvents chkShowContactsSeparateColumn As CheckBox
    Private WithEvents chkShowContactsSeparateDay As CheckBox
    Private WithEvents chkShowContactsSeparateWeek As CheckBox
    Private WithEvents chkShowCatsWeek As CheckBox
    Private WithEvents chkShowCatsDay As CheckBox
    Private WithEvents chkShowCatsColumn As CheckBox
    Private WithEvents chkShowTodayTaskDaysAhead As CheckBox
    Private WithEvents chkShowTodayTaskDaysBack As CheckBox
    Private WithEvents chkShowSubPriority As CheckBox
    Private WithEvents chkShowMediumPriority As CheckBox
    Private WithEvents Label10 As Label
    Private WithEvents Label9 As Label
    Private WithEvents Label8 As Label
    Private WithEvents fraDefaultCal As GroupBox
    Private WithEvents cboProxies As ComboBox
    Private WithEvents optDefaultCal1 As RadioButton
    Private WithEvents optDefaultCal0 As RadioButton
    Private WithEvents Frame5 As GroupBox
    Private WithEvents optDefaultView4 As RadioButton
    Private WithEvents optDefaultView3 As RadioButton
    Private WithEvents optDefaultView2 As RadioButton
    Private WithEvents optDefaultView1 As RadioButton
    Private WithEvents optDefaultView0 As RadioButton
    Private WithEvents Label4 As Label
    Private WithEvents cmdCancel As Button
    Private WithEvents cmdSave As Button
    Private WithEvents cboApptDur As ComboBox
    Private WithEvents spinTodayTaskDaysAheadCount As NumericUpDown
    Private WithEvents spinTodayTaskDaysBackCount As NumericUpDown
    Private WithEvents cboCommentDay As ComboBox
    Private WithEvents cboCommentColumn As ComboBox
    Private WithEvents cboCommentWeek As ComboBox
    Private WithEvents Label13 As Label
    Private WithEvents Label12 As Label
    Private WithEvents Label11 As Label
    Private WithEvents optDefaultView5 As RadioButton
    Private WithEvents optDefaultView6 As RadioButton
End Class
End Namespace
