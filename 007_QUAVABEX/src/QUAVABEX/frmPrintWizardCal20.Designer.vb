Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintWizardCal20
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
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdThisWorkWeek = New rbButtonThin
        Me.cmdThisWeek = New rbButtonThin
        Me.cmdNextWorkWeek = New rbButtonThin
        Me.cmdNextWeek = New rbButtonThin
        Me.fraEventData = New System.Windows.Forms.GroupBox
        Me.picSelectData = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lstCalData = New System.Windows.Forms.CheckedListBox
        Me.chkDoneTask = New System.Windows.Forms.CheckBox
        Me.chkAppt = New System.Windows.Forms.CheckBox
        Me.chkAllDay = New System.Windows.Forms.CheckBox
        Me.chkTask = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.BlankChk = New System.Windows.Forms.CheckBox
        Me.fraFormatOptsMonth = New System.Windows.Forms.GroupBox
        Me.chkMonthWrap = New System.Windows.Forms.CheckBox
        Me.picPaperFormat = New System.Windows.Forms.Panel
        Me.FormatCom = New System.Windows.Forms.ComboBox
        Me.CatCom = New System.Windows.Forms.ComboBox
        Me.cmdDeleteFormat = New System.Windows.Forms.Button
        Me.cmdEditFormat = New System.Windows.Forms.Button
        Me.cmdNewFormat = New System.Windows.Forms.Button
        Me.LabelCatLab = New System.Windows.Forms.Label
        Me.LabelFormatLab = New System.Windows.Forms.Label
        Me.lblPaperFormat = New System.Windows.Forms.Label
        Me.fraFormatOptsWeek = New System.Windows.Forms.GroupBox
        Me.chkLinesWeek = New System.Windows.Forms.CheckBox
        Me.fraFormatOptsDay = New System.Windows.Forms.GroupBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.lstInterval = New System.Windows.Forms.ListBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lstEndTime = New System.Windows.Forms.ListBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lstStartTime = New System.Windows.Forms.ListBox
        Me.DayPerPageChk = New System.Windows.Forms.CheckBox
        Me.WeekPerColChk = New System.Windows.Forms.CheckBox
        Me.WeekPerPageChk = New System.Windows.Forms.CheckBox
        Me.chkLinesDay = New System.Windows.Forms.CheckBox
        Me.DayPerColChk = New System.Windows.Forms.CheckBox
        Me.SchChk = New System.Windows.Forms.CheckBox
        Me.lblInterval = New System.Windows.Forms.Label
        Me.lblEndTime = New System.Windows.Forms.Label
        Me.lblStartTime = New System.Windows.Forms.Label
        Me.cmdNext = New System.Windows.Forms.Button
        Me.FormatPic = New System.Windows.Forms.PictureBox
        Me.cmdFinish = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdBack = New System.Windows.Forms.Button
        Me.fraDateRange = New System.Windows.Forms.GroupBox
        Me.Cal2 = New rbCalendar4
        Me.Cal1 = New rbCalendar4
        Me.cmdToday = New rbButtonThin
        Me.cmdThisMonth = New rbButtonThin
        Me.cmdTomorrow = New rbButtonThin
        Me.cmdNextMonth = New rbButtonThin
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.fraPrinter = New System.Windows.Forms.GroupBox
        Me.chkIsPrintPreview = New System.Windows.Forms.CheckBox
        Me.sptNumCopies = New System.Windows.Forms.NumericUpDown
        Me.lblNumCopies = New System.Windows.Forms.Label
        Me.cmdPrinter = New System.Windows.Forms.Button
        Me.PrnLab = New System.Windows.Forms.Label
        Me.fraHeader = New System.Windows.Forms.GroupBox
        Me.HeaderText = New System.Windows.Forms.TextBox
        Me.PageChk = New System.Windows.Forms.CheckBox
        Me.DateChk = New System.Windows.Forms.CheckBox
        Me.HeaderLab = New System.Windows.Forms.Label
        Me.lblFormatTitle2 = New System.Windows.Forms.Label
        Me.lblFormatTitle1 = New System.Windows.Forms.Label
        Me.fraEventData.SuspendLayout()
        Me.picSelectData.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.fraFormatOptsMonth.SuspendLayout()
        Me.picPaperFormat.SuspendLayout()
        Me.fraFormatOptsWeek.SuspendLayout()
        Me.fraFormatOptsDay.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.FormatPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraDateRange.SuspendLayout()
        Me.fraPrinter.SuspendLayout()
        CType(Me.sptNumCopies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdThisWorkWeek
        '
        Me.cmdThisWorkWeek.Alignment = 0
        Me.cmdThisWorkWeek.Caption = "(M-F)"
        Me.cmdThisWorkWeek.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdThisWorkWeek.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdThisWorkWeek.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdThisWorkWeek.HighlightWidth = 0
        Me.cmdThisWorkWeek.Location = New System.Drawing.Point(241, 255)
        Me.cmdThisWorkWeek.Name = "cmdThisWorkWeek"
        Me.cmdThisWorkWeek.Size = New System.Drawing.Size(49, 27)
        Me.cmdThisWorkWeek.TabIndex = 38
        Me.ToolTip1.SetToolTip(Me.cmdThisWorkWeek, "Monday to Friday")
        '
        'cmdThisWeek
        '
        Me.cmdThisWeek.Alignment = 0
        Me.cmdThisWeek.Caption = "This Week"
        Me.cmdThisWeek.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdThisWeek.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdThisWeek.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdThisWeek.HighlightWidth = 0
        Me.cmdThisWeek.Location = New System.Drawing.Point(160, 255)
        Me.cmdThisWeek.Name = "cmdThisWeek"
        Me.cmdThisWeek.Size = New System.Drawing.Size(81, 27)
        Me.cmdThisWeek.TabIndex = 37
        Me.ToolTip1.SetToolTip(Me.cmdThisWeek, "Monday to Sunday")
        '
        'cmdNextWorkWeek
        '
        Me.cmdNextWorkWeek.Alignment = 0
        Me.cmdNextWorkWeek.Caption = "(M-F)"
        Me.cmdNextWorkWeek.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNextWorkWeek.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNextWorkWeek.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdNextWorkWeek.HighlightWidth = 0
        Me.cmdNextWorkWeek.Location = New System.Drawing.Point(241, 282)
        Me.cmdNextWorkWeek.Name = "cmdNextWorkWeek"
        Me.cmdNextWorkWeek.Size = New System.Drawing.Size(49, 27)
        Me.cmdNextWorkWeek.TabIndex = 40
        Me.ToolTip1.SetToolTip(Me.cmdNextWorkWeek, "Monday to Friday")
        '
        'cmdNextWeek
        '
        Me.cmdNextWeek.Alignment = 0
        Me.cmdNextWeek.Caption = "Next Week"
        Me.cmdNextWeek.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNextWeek.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNextWeek.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdNextWeek.HighlightWidth = 0
        Me.cmdNextWeek.Location = New System.Drawing.Point(160, 282)
        Me.cmdNextWeek.Name = "cmdNextWeek"
        Me.cmdNextWeek.Size = New System.Drawing.Size(81, 27)
        Me.cmdNextWeek.TabIndex = 39
        Me.ToolTip1.SetToolTip(Me.cmdNextWeek, "Monday to Sunday")
        '
        'fraEventData
        '
        Me.fraEventData.BackColor = System.Drawing.SystemColors.Control
        Me.fraEventData.Controls.Add(Me.picSelectData)
        Me.fraEventData.Controls.Add(Me.BlankChk)
        Me.fraEventData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraEventData.Location = New System.Drawing.Point(208, 32)
        Me.fraEventData.Name = "fraEventData"
        Me.fraEventData.Padding = New System.Windows.Forms.Padding(0)
        Me.fraEventData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraEventData.Size = New System.Drawing.Size(393, 321)
        Me.fraEventData.TabIndex = 7
        Me.fraEventData.TabStop = False
        Me.fraEventData.Text = "Calendar &Data Options"
        Me.fraEventData.Visible = False
        '
        'picSelectData
        '
        Me.picSelectData.BackColor = System.Drawing.SystemColors.Control
        Me.picSelectData.Controls.Add(Me.Panel1)
        Me.picSelectData.Controls.Add(Me.chkDoneTask)
        Me.picSelectData.Controls.Add(Me.chkAppt)
        Me.picSelectData.Controls.Add(Me.chkAllDay)
        Me.picSelectData.Controls.Add(Me.chkTask)
        Me.picSelectData.Controls.Add(Me.Label6)
        Me.picSelectData.Cursor = System.Windows.Forms.Cursors.Default
        Me.picSelectData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picSelectData.Location = New System.Drawing.Point(8, 64)
        Me.picSelectData.Name = "picSelectData"
        Me.picSelectData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picSelectData.Size = New System.Drawing.Size(377, 249)
        Me.picSelectData.TabIndex = 58
        Me.picSelectData.TabStop = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lstCalData)
        Me.Panel1.Location = New System.Drawing.Point(176, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(193, 204)
        Me.Panel1.TabIndex = 65
        '
        'lstCalData
        '
        Me.lstCalData.BackColor = System.Drawing.SystemColors.Window
        Me.lstCalData.CheckOnClick = True
        Me.lstCalData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstCalData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstCalData.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstCalData.Items.AddRange(New Object() {"lstCalData"})
        Me.lstCalData.Location = New System.Drawing.Point(0, 0)
        Me.lstCalData.Name = "lstCalData"
        Me.lstCalData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstCalData.Size = New System.Drawing.Size(193, 204)
        Me.lstCalData.TabIndex = 64
        '
        'chkDoneTask
        '
        Me.chkDoneTask.AutoSize = True
        Me.chkDoneTask.BackColor = System.Drawing.SystemColors.Control
        Me.chkDoneTask.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDoneTask.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDoneTask.Location = New System.Drawing.Point(8, 115)
        Me.chkDoneTask.Name = "chkDoneTask"
        Me.chkDoneTask.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDoneTask.Size = New System.Drawing.Size(118, 21)
        Me.chkDoneTask.TabIndex = 63
        Me.chkDoneTask.Text = "Complete Tasks"
        Me.chkDoneTask.UseVisualStyleBackColor = True
        '
        'chkAppt
        '
        Me.chkAppt.AutoSize = True
        Me.chkAppt.BackColor = System.Drawing.SystemColors.Control
        Me.chkAppt.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAppt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAppt.Location = New System.Drawing.Point(8, 59)
        Me.chkAppt.Name = "chkAppt"
        Me.chkAppt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAppt.Size = New System.Drawing.Size(108, 21)
        Me.chkAppt.TabIndex = 61
        Me.chkAppt.Text = "Appointments"
        Me.chkAppt.UseVisualStyleBackColor = True
        '
        'chkAllDay
        '
        Me.chkAllDay.AutoSize = True
        Me.chkAllDay.BackColor = System.Drawing.SystemColors.Control
        Me.chkAllDay.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAllDay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAllDay.Location = New System.Drawing.Point(8, 31)
        Me.chkAllDay.Name = "chkAllDay"
        Me.chkAllDay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAllDay.Size = New System.Drawing.Size(108, 21)
        Me.chkAllDay.TabIndex = 60
        Me.chkAllDay.Text = "All Day Events"
        Me.chkAllDay.UseVisualStyleBackColor = True
        '
        'chkTask
        '
        Me.chkTask.AutoSize = True
        Me.chkTask.BackColor = System.Drawing.SystemColors.Control
        Me.chkTask.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTask.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTask.Location = New System.Drawing.Point(8, 87)
        Me.chkTask.Name = "chkTask"
        Me.chkTask.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTask.Size = New System.Drawing.Size(109, 21)
        Me.chkTask.TabIndex = 62
        Me.chkTask.Text = "Pending Tasks"
        Me.chkTask.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(141, 17)
        Me.Label6.TabIndex = 59
        Me.Label6.Text = "Select the Data to Print"
        '
        'BlankChk
        '
        Me.BlankChk.AutoSize = True
        Me.BlankChk.BackColor = System.Drawing.SystemColors.Control
        Me.BlankChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.BlankChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BlankChk.Location = New System.Drawing.Point(16, 24)
        Me.BlankChk.Name = "BlankChk"
        Me.BlankChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BlankChk.Size = New System.Drawing.Size(267, 21)
        Me.BlankChk.TabIndex = 8
        Me.BlankChk.Text = "Check here to print blank calendar pages"
        Me.BlankChk.UseVisualStyleBackColor = True
        '
        'fraFormatOptsMonth
        '
        Me.fraFormatOptsMonth.BackColor = System.Drawing.SystemColors.Control
        Me.fraFormatOptsMonth.Controls.Add(Me.chkMonthWrap)
        Me.fraFormatOptsMonth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraFormatOptsMonth.Location = New System.Drawing.Point(8, 368)
        Me.fraFormatOptsMonth.Name = "fraFormatOptsMonth"
        Me.fraFormatOptsMonth.Padding = New System.Windows.Forms.Padding(0)
        Me.fraFormatOptsMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraFormatOptsMonth.Size = New System.Drawing.Size(393, 321)
        Me.fraFormatOptsMonth.TabIndex = 56
        Me.fraFormatOptsMonth.TabStop = False
        Me.fraFormatOptsMonth.Text = "Print Formatting &Options"
        Me.fraFormatOptsMonth.Visible = False
        '
        'chkMonthWrap
        '
        Me.chkMonthWrap.AutoSize = True
        Me.chkMonthWrap.BackColor = System.Drawing.SystemColors.Control
        Me.chkMonthWrap.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMonthWrap.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMonthWrap.Location = New System.Drawing.Point(16, 40)
        Me.chkMonthWrap.Name = "chkMonthWrap"
        Me.chkMonthWrap.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMonthWrap.Size = New System.Drawing.Size(326, 21)
        Me.chkMonthWrap.TabIndex = 57
        Me.chkMonthWrap.Text = "Check here to Wrap items on the Monthly Calendar"
        Me.chkMonthWrap.UseVisualStyleBackColor = True
        '
        'picPaperFormat
        '
        Me.picPaperFormat.BackColor = System.Drawing.SystemColors.Control
        Me.picPaperFormat.Controls.Add(Me.FormatCom)
        Me.picPaperFormat.Controls.Add(Me.CatCom)
        Me.picPaperFormat.Controls.Add(Me.cmdDeleteFormat)
        Me.picPaperFormat.Controls.Add(Me.cmdEditFormat)
        Me.picPaperFormat.Controls.Add(Me.cmdNewFormat)
        Me.picPaperFormat.Controls.Add(Me.LabelCatLab)
        Me.picPaperFormat.Controls.Add(Me.LabelFormatLab)
        Me.picPaperFormat.Controls.Add(Me.lblPaperFormat)
        Me.picPaperFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPaperFormat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picPaperFormat.Location = New System.Drawing.Point(208, 32)
        Me.picPaperFormat.Name = "picPaperFormat"
        Me.picPaperFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPaperFormat.Size = New System.Drawing.Size(401, 321)
        Me.picPaperFormat.TabIndex = 9
        Me.picPaperFormat.TabStop = True
        Me.picPaperFormat.Visible = False
        '
        'FormatCom
        '
        Me.FormatCom.BackColor = System.Drawing.SystemColors.Window
        Me.FormatCom.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormatCom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FormatCom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormatCom.Location = New System.Drawing.Point(80, 88)
        Me.FormatCom.Name = "FormatCom"
        Me.FormatCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FormatCom.Size = New System.Drawing.Size(305, 25)
        Me.FormatCom.Sorted = True
        Me.FormatCom.TabIndex = 14
        '
        'CatCom
        '
        Me.CatCom.BackColor = System.Drawing.SystemColors.Window
        Me.CatCom.Cursor = System.Windows.Forms.Cursors.Default
        Me.CatCom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CatCom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CatCom.Location = New System.Drawing.Point(80, 48)
        Me.CatCom.Name = "CatCom"
        Me.CatCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CatCom.Size = New System.Drawing.Size(305, 25)
        Me.CatCom.Sorted = True
        Me.CatCom.TabIndex = 12
        '
        'cmdDeleteFormat
        '
        Me.cmdDeleteFormat.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeleteFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeleteFormat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeleteFormat.Location = New System.Drawing.Point(256, 128)
        Me.cmdDeleteFormat.Name = "cmdDeleteFormat"
        Me.cmdDeleteFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeleteFormat.Size = New System.Drawing.Size(89, 31)
        Me.cmdDeleteFormat.TabIndex = 17
        Me.cmdDeleteFormat.Text = "&Delete"
        Me.cmdDeleteFormat.UseVisualStyleBackColor = True
        '
        'cmdEditFormat
        '
        Me.cmdEditFormat.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEditFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEditFormat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditFormat.Location = New System.Drawing.Point(168, 128)
        Me.cmdEditFormat.Name = "cmdEditFormat"
        Me.cmdEditFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEditFormat.Size = New System.Drawing.Size(89, 31)
        Me.cmdEditFormat.TabIndex = 16
        Me.cmdEditFormat.Text = "&Edit"
        Me.cmdEditFormat.UseVisualStyleBackColor = True
        '
        'cmdNewFormat
        '
        Me.cmdNewFormat.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNewFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNewFormat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNewFormat.Location = New System.Drawing.Point(80, 128)
        Me.cmdNewFormat.Name = "cmdNewFormat"
        Me.cmdNewFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNewFormat.Size = New System.Drawing.Size(89, 31)
        Me.cmdNewFormat.TabIndex = 15
        Me.cmdNewFormat.Text = "Create Ne&w"
        Me.cmdNewFormat.UseVisualStyleBackColor = True
        '
        'LabelCatLab
        '
        Me.LabelCatLab.AutoSize = True
        Me.LabelCatLab.BackColor = System.Drawing.Color.Transparent
        Me.LabelCatLab.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelCatLab.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelCatLab.Location = New System.Drawing.Point(6, 50)
        Me.LabelCatLab.Name = "LabelCatLab"
        Me.LabelCatLab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelCatLab.Size = New System.Drawing.Size(68, 17)
        Me.LabelCatLab.TabIndex = 11
        Me.LabelCatLab.Text = "&Category: "
        '
        'LabelFormatLab
        '
        Me.LabelFormatLab.AutoSize = True
        Me.LabelFormatLab.BackColor = System.Drawing.Color.Transparent
        Me.LabelFormatLab.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelFormatLab.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelFormatLab.Location = New System.Drawing.Point(6, 90)
        Me.LabelFormatLab.Name = "LabelFormatLab"
        Me.LabelFormatLab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelFormatLab.Size = New System.Drawing.Size(56, 17)
        Me.LabelFormatLab.TabIndex = 13
        Me.LabelFormatLab.Text = "F&ormat: "
        '
        'lblPaperFormat
        '
        Me.lblPaperFormat.AutoSize = True
        Me.lblPaperFormat.BackColor = System.Drawing.Color.Transparent
        Me.lblPaperFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPaperFormat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPaperFormat.Location = New System.Drawing.Point(8, 2)
        Me.lblPaperFormat.Name = "lblPaperFormat"
        Me.lblPaperFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPaperFormat.Size = New System.Drawing.Size(210, 17)
        Me.lblPaperFormat.TabIndex = 10
        Me.lblPaperFormat.Text = "Select the Paper Format to print to"
        '
        'fraFormatOptsWeek
        '
        Me.fraFormatOptsWeek.BackColor = System.Drawing.SystemColors.Control
        Me.fraFormatOptsWeek.Controls.Add(Me.chkLinesWeek)
        Me.fraFormatOptsWeek.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraFormatOptsWeek.Location = New System.Drawing.Point(8, 304)
        Me.fraFormatOptsWeek.Name = "fraFormatOptsWeek"
        Me.fraFormatOptsWeek.Padding = New System.Windows.Forms.Padding(0)
        Me.fraFormatOptsWeek.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraFormatOptsWeek.Size = New System.Drawing.Size(393, 321)
        Me.fraFormatOptsWeek.TabIndex = 65
        Me.fraFormatOptsWeek.TabStop = False
        Me.fraFormatOptsWeek.Text = "Print Formatting &Options"
        Me.fraFormatOptsWeek.Visible = False
        '
        'chkLinesWeek
        '
        Me.chkLinesWeek.AutoSize = True
        Me.chkLinesWeek.BackColor = System.Drawing.SystemColors.Control
        Me.chkLinesWeek.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkLinesWeek.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLinesWeek.Location = New System.Drawing.Point(16, 24)
        Me.chkLinesWeek.Name = "chkLinesWeek"
        Me.chkLinesWeek.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkLinesWeek.Size = New System.Drawing.Size(183, 21)
        Me.chkLinesWeek.TabIndex = 66
        Me.chkLinesWeek.Text = "Print Lines on the Schedule"
        Me.chkLinesWeek.UseVisualStyleBackColor = True
        '
        'fraFormatOptsDay
        '
        Me.fraFormatOptsDay.BackColor = System.Drawing.SystemColors.Control
        Me.fraFormatOptsDay.Controls.Add(Me.Panel4)
        Me.fraFormatOptsDay.Controls.Add(Me.Panel3)
        Me.fraFormatOptsDay.Controls.Add(Me.Panel2)
        Me.fraFormatOptsDay.Controls.Add(Me.DayPerPageChk)
        Me.fraFormatOptsDay.Controls.Add(Me.WeekPerColChk)
        Me.fraFormatOptsDay.Controls.Add(Me.WeekPerPageChk)
        Me.fraFormatOptsDay.Controls.Add(Me.chkLinesDay)
        Me.fraFormatOptsDay.Controls.Add(Me.DayPerColChk)
        Me.fraFormatOptsDay.Controls.Add(Me.SchChk)
        Me.fraFormatOptsDay.Controls.Add(Me.lblInterval)
        Me.fraFormatOptsDay.Controls.Add(Me.lblEndTime)
        Me.fraFormatOptsDay.Controls.Add(Me.lblStartTime)
        Me.fraFormatOptsDay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraFormatOptsDay.Location = New System.Drawing.Point(559, 8)
        Me.fraFormatOptsDay.Name = "fraFormatOptsDay"
        Me.fraFormatOptsDay.Padding = New System.Windows.Forms.Padding(0)
        Me.fraFormatOptsDay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraFormatOptsDay.Size = New System.Drawing.Size(393, 321)
        Me.fraFormatOptsDay.TabIndex = 43
        Me.fraFormatOptsDay.TabStop = False
        Me.fraFormatOptsDay.Text = "Print Formatting &Options"
        Me.fraFormatOptsDay.Visible = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.lstInterval)
        Me.Panel4.Location = New System.Drawing.Point(264, 172)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(81, 123)
        Me.Panel4.TabIndex = 58
        '
        'lstInterval
        '
        Me.lstInterval.BackColor = System.Drawing.SystemColors.Window
        Me.lstInterval.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstInterval.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstInterval.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstInterval.ItemHeight = 17
        Me.lstInterval.Location = New System.Drawing.Point(0, 0)
        Me.lstInterval.Name = "lstInterval"
        Me.lstInterval.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstInterval.Size = New System.Drawing.Size(81, 123)
        Me.lstInterval.TabIndex = 55
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lstEndTime)
        Me.Panel3.Location = New System.Drawing.Point(160, 172)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(81, 123)
        Me.Panel3.TabIndex = 57
        '
        'lstEndTime
        '
        Me.lstEndTime.BackColor = System.Drawing.SystemColors.Window
        Me.lstEndTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstEndTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstEndTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstEndTime.ItemHeight = 17
        Me.lstEndTime.Location = New System.Drawing.Point(0, 0)
        Me.lstEndTime.Name = "lstEndTime"
        Me.lstEndTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstEndTime.Size = New System.Drawing.Size(81, 123)
        Me.lstEndTime.TabIndex = 53
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lstStartTime)
        Me.Panel2.Location = New System.Drawing.Point(56, 172)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(81, 123)
        Me.Panel2.TabIndex = 56
        '
        'lstStartTime
        '
        Me.lstStartTime.BackColor = System.Drawing.SystemColors.Window
        Me.lstStartTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstStartTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstStartTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstStartTime.ItemHeight = 17
        Me.lstStartTime.Location = New System.Drawing.Point(0, 0)
        Me.lstStartTime.Name = "lstStartTime"
        Me.lstStartTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstStartTime.Size = New System.Drawing.Size(81, 123)
        Me.lstStartTime.TabIndex = 51
        '
        'DayPerPageChk
        '
        Me.DayPerPageChk.AutoSize = True
        Me.DayPerPageChk.BackColor = System.Drawing.SystemColors.Control
        Me.DayPerPageChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.DayPerPageChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DayPerPageChk.Location = New System.Drawing.Point(16, 88)
        Me.DayPerPageChk.Name = "DayPerPageChk"
        Me.DayPerPageChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DayPerPageChk.Size = New System.Drawing.Size(147, 21)
        Me.DayPerPageChk.TabIndex = 47
        Me.DayPerPageChk.Text = "Print 1 Day per Page"
        Me.DayPerPageChk.UseVisualStyleBackColor = True
        '
        'WeekPerColChk
        '
        Me.WeekPerColChk.AutoSize = True
        Me.WeekPerColChk.BackColor = System.Drawing.SystemColors.Control
        Me.WeekPerColChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.WeekPerColChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WeekPerColChk.Location = New System.Drawing.Point(192, 56)
        Me.WeekPerColChk.Name = "WeekPerColChk"
        Me.WeekPerColChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WeekPerColChk.Size = New System.Drawing.Size(171, 21)
        Me.WeekPerColChk.TabIndex = 46
        Me.WeekPerColChk.Text = "Print 1 Week per Column"
        Me.WeekPerColChk.UseVisualStyleBackColor = True
        '
        'WeekPerPageChk
        '
        Me.WeekPerPageChk.AutoSize = True
        Me.WeekPerPageChk.BackColor = System.Drawing.SystemColors.Control
        Me.WeekPerPageChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.WeekPerPageChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WeekPerPageChk.Location = New System.Drawing.Point(16, 56)
        Me.WeekPerPageChk.Name = "WeekPerPageChk"
        Me.WeekPerPageChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WeekPerPageChk.Size = New System.Drawing.Size(156, 21)
        Me.WeekPerPageChk.TabIndex = 45
        Me.WeekPerPageChk.Text = "Print 1 Week per Page"
        Me.WeekPerPageChk.UseVisualStyleBackColor = True
        '
        'chkLinesDay
        '
        Me.chkLinesDay.AutoSize = True
        Me.chkLinesDay.BackColor = System.Drawing.SystemColors.Control
        Me.chkLinesDay.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkLinesDay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLinesDay.Location = New System.Drawing.Point(16, 24)
        Me.chkLinesDay.Name = "chkLinesDay"
        Me.chkLinesDay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkLinesDay.Size = New System.Drawing.Size(183, 21)
        Me.chkLinesDay.TabIndex = 44
        Me.chkLinesDay.Text = "Print Lines on the Schedule"
        Me.chkLinesDay.UseVisualStyleBackColor = True
        '
        'DayPerColChk
        '
        Me.DayPerColChk.AutoSize = True
        Me.DayPerColChk.BackColor = System.Drawing.SystemColors.Control
        Me.DayPerColChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.DayPerColChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DayPerColChk.Location = New System.Drawing.Point(192, 88)
        Me.DayPerColChk.Name = "DayPerColChk"
        Me.DayPerColChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DayPerColChk.Size = New System.Drawing.Size(162, 21)
        Me.DayPerColChk.TabIndex = 48
        Me.DayPerColChk.Text = "Print 1 Day per Column"
        Me.DayPerColChk.UseVisualStyleBackColor = True
        '
        'SchChk
        '
        Me.SchChk.AutoSize = True
        Me.SchChk.BackColor = System.Drawing.SystemColors.Control
        Me.SchChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.SchChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SchChk.Location = New System.Drawing.Point(16, 120)
        Me.SchChk.Name = "SchChk"
        Me.SchChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SchChk.Size = New System.Drawing.Size(242, 21)
        Me.SchChk.TabIndex = 49
        Me.SchChk.Text = "Include the Full Time Schedule Below:"
        Me.SchChk.UseVisualStyleBackColor = True
        '
        'lblInterval
        '
        Me.lblInterval.AutoSize = True
        Me.lblInterval.BackColor = System.Drawing.Color.Transparent
        Me.lblInterval.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInterval.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblInterval.Location = New System.Drawing.Point(264, 152)
        Me.lblInterval.Name = "lblInterval"
        Me.lblInterval.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInterval.Size = New System.Drawing.Size(54, 17)
        Me.lblInterval.TabIndex = 54
        Me.lblInterval.Text = " Interval"
        '
        'lblEndTime
        '
        Me.lblEndTime.AutoSize = True
        Me.lblEndTime.BackColor = System.Drawing.Color.Transparent
        Me.lblEndTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEndTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblEndTime.Location = New System.Drawing.Point(160, 152)
        Me.lblEndTime.Name = "lblEndTime"
        Me.lblEndTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEndTime.Size = New System.Drawing.Size(66, 17)
        Me.lblEndTime.TabIndex = 52
        Me.lblEndTime.Text = " End Time"
        '
        'lblStartTime
        '
        Me.lblStartTime.AutoSize = True
        Me.lblStartTime.BackColor = System.Drawing.Color.Transparent
        Me.lblStartTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStartTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblStartTime.Location = New System.Drawing.Point(56, 152)
        Me.lblStartTime.Name = "lblStartTime"
        Me.lblStartTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStartTime.Size = New System.Drawing.Size(71, 17)
        Me.lblStartTime.TabIndex = 50
        Me.lblStartTime.Text = " Start Time"
        '
        'cmdNext
        '
        Me.cmdNext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNext.Location = New System.Drawing.Point(424, 368)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNext.Size = New System.Drawing.Size(81, 31)
        Me.cmdNext.TabIndex = 4
        Me.cmdNext.Text = "&Next >>"
        Me.cmdNext.UseVisualStyleBackColor = True
        '
        'FormatPic
        '
        Me.FormatPic.BackColor = System.Drawing.Color.White
        Me.FormatPic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.FormatPic.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormatPic.ForeColor = System.Drawing.Color.Black
        Me.FormatPic.Location = New System.Drawing.Point(8, 72)
        Me.FormatPic.Name = "FormatPic"
        Me.FormatPic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FormatPic.Size = New System.Drawing.Size(191, 247)
        Me.FormatPic.TabIndex = 1
        Me.FormatPic.TabStop = False
        '
        'cmdFinish
        '
        Me.cmdFinish.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFinish.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFinish.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFinish.Location = New System.Drawing.Point(520, 368)
        Me.cmdFinish.Name = "cmdFinish"
        Me.cmdFinish.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFinish.Size = New System.Drawing.Size(81, 31)
        Me.cmdFinish.TabIndex = 3
        Me.cmdFinish.Text = "&Finish"
        Me.cmdFinish.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(248, 368)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 31)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdBack
        '
        Me.cmdBack.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBack.Location = New System.Drawing.Point(344, 368)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBack.Size = New System.Drawing.Size(81, 31)
        Me.cmdBack.TabIndex = 5
        Me.cmdBack.Text = "<< &Back"
        Me.cmdBack.UseVisualStyleBackColor = True
        '
        'fraDateRange
        '
        Me.fraDateRange.BackColor = System.Drawing.SystemColors.Control
        Me.fraDateRange.Controls.Add(Me.Cal2)
        Me.fraDateRange.Controls.Add(Me.Cal1)
        Me.fraDateRange.Controls.Add(Me.cmdToday)
        Me.fraDateRange.Controls.Add(Me.cmdThisMonth)
        Me.fraDateRange.Controls.Add(Me.cmdThisWorkWeek)
        Me.fraDateRange.Controls.Add(Me.cmdThisWeek)
        Me.fraDateRange.Controls.Add(Me.cmdTomorrow)
        Me.fraDateRange.Controls.Add(Me.cmdNextWorkWeek)
        Me.fraDateRange.Controls.Add(Me.cmdNextWeek)
        Me.fraDateRange.Controls.Add(Me.cmdNextMonth)
        Me.fraDateRange.Controls.Add(Me.Label1)
        Me.fraDateRange.Controls.Add(Me.Label5)
        Me.fraDateRange.Controls.Add(Me.Label4)
        Me.fraDateRange.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDateRange.Location = New System.Drawing.Point(208, 32)
        Me.fraDateRange.Name = "fraDateRange"
        Me.fraDateRange.Padding = New System.Windows.Forms.Padding(0)
        Me.fraDateRange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDateRange.Size = New System.Drawing.Size(393, 321)
        Me.fraDateRange.TabIndex = 29
        Me.fraDateRange.TabStop = False
        Me.fraDateRange.Text = "&Range of Dates to Print"
        Me.fraDateRange.Visible = False
        '
        'Cal2
        '
        Me.Cal2.AllowDrop = True
        Me.Cal2.BorderStyle = rbCalendar4.rbCalBorderStyles2.rbCal2BorderOff
        Me.Cal2.CloseButtonOn = False
        Me.Cal2.DayColor2On = False
        Me.Cal2.DayTagColorOn = False
        Me.Cal2.FocusDate = New Date(2011, 9, 29, 0, 0, 0, 0)
        Me.Cal2.FocusFrame = True
        Me.Cal2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cal2.HeadingIsBold = False
        Me.Cal2.HideHeading = False
        Me.Cal2.Location = New System.Drawing.Point(200, 56)
        Me.Cal2.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.Cal2.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.Cal2.Name = "Cal2"
        Me.Cal2.ScrollMonthOn = True
        Me.Cal2.ScrollYearOn = True
        Me.Cal2.ShowNextMonth = False
        Me.Cal2.ShowPrevMonth = False
        Me.Cal2.Size = New System.Drawing.Size(185, 185)
        Me.Cal2.StartOnMonday = False
        Me.Cal2.TabIndex = 33
        Me.Cal2.TodayColor = CType(255, Long)
        Me.Cal2.TodayIsBold = True
        Me.Cal2.TodayIsColored = True
        '
        'Cal1
        '
        Me.Cal1.AllowDrop = True
        Me.Cal1.BorderStyle = rbCalendar4.rbCalBorderStyles2.rbCal2BorderOff
        Me.Cal1.CloseButtonOn = False
        Me.Cal1.DayColor2On = False
        Me.Cal1.DayTagColorOn = False
        Me.Cal1.FocusDate = New Date(2011, 9, 29, 0, 0, 0, 0)
        Me.Cal1.FocusFrame = True
        Me.Cal1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cal1.HeadingIsBold = False
        Me.Cal1.HideHeading = False
        Me.Cal1.Location = New System.Drawing.Point(8, 56)
        Me.Cal1.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.Cal1.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.Cal1.Name = "Cal1"
        Me.Cal1.ScrollMonthOn = True
        Me.Cal1.ScrollYearOn = True
        Me.Cal1.ShowNextMonth = False
        Me.Cal1.ShowPrevMonth = False
        Me.Cal1.Size = New System.Drawing.Size(185, 185)
        Me.Cal1.StartOnMonday = False
        Me.Cal1.TabIndex = 31
        Me.Cal1.TodayColor = CType(255, Long)
        Me.Cal1.TodayIsBold = True
        Me.Cal1.TodayIsColored = True
        '
        'cmdToday
        '
        Me.cmdToday.Alignment = 0
        Me.cmdToday.Caption = "Today"
        Me.cmdToday.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdToday.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdToday.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdToday.HighlightWidth = 1
        Me.cmdToday.Location = New System.Drawing.Point(296, 255)
        Me.cmdToday.Name = "cmdToday"
        Me.cmdToday.Size = New System.Drawing.Size(81, 27)
        Me.cmdToday.TabIndex = 41
        '
        'cmdThisMonth
        '
        Me.cmdThisMonth.Alignment = 0
        Me.cmdThisMonth.Caption = "This Month"
        Me.cmdThisMonth.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdThisMonth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdThisMonth.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdThisMonth.HighlightWidth = 0
        Me.cmdThisMonth.Location = New System.Drawing.Point(72, 255)
        Me.cmdThisMonth.Name = "cmdThisMonth"
        Me.cmdThisMonth.Size = New System.Drawing.Size(81, 27)
        Me.cmdThisMonth.TabIndex = 35
        '
        'cmdTomorrow
        '
        Me.cmdTomorrow.Alignment = 0
        Me.cmdTomorrow.Caption = "Tomorrow"
        Me.cmdTomorrow.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTomorrow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTomorrow.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdTomorrow.HighlightWidth = 0
        Me.cmdTomorrow.Location = New System.Drawing.Point(296, 282)
        Me.cmdTomorrow.Name = "cmdTomorrow"
        Me.cmdTomorrow.Size = New System.Drawing.Size(81, 27)
        Me.cmdTomorrow.TabIndex = 42
        '
        'cmdNextMonth
        '
        Me.cmdNextMonth.Alignment = 0
        Me.cmdNextMonth.Caption = "Next Month"
        Me.cmdNextMonth.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNextMonth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNextMonth.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdNextMonth.HighlightWidth = 0
        Me.cmdNextMonth.Location = New System.Drawing.Point(72, 282)
        Me.cmdNextMonth.Name = "cmdNextMonth"
        Me.cmdNextMonth.Size = New System.Drawing.Size(81, 27)
        Me.cmdNextMonth.TabIndex = 36
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 260)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(45, 17)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Select:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(200, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(61, 17)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "End Date"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(66, 17)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "Start Date"
        '
        'fraPrinter
        '
        Me.fraPrinter.BackColor = System.Drawing.SystemColors.Control
        Me.fraPrinter.Controls.Add(Me.chkIsPrintPreview)
        Me.fraPrinter.Controls.Add(Me.sptNumCopies)
        Me.fraPrinter.Controls.Add(Me.lblNumCopies)
        Me.fraPrinter.Controls.Add(Me.cmdPrinter)
        Me.fraPrinter.Controls.Add(Me.PrnLab)
        Me.fraPrinter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPrinter.Location = New System.Drawing.Point(208, 128)
        Me.fraPrinter.Name = "fraPrinter"
        Me.fraPrinter.Padding = New System.Windows.Forms.Padding(0)
        Me.fraPrinter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPrinter.Size = New System.Drawing.Size(393, 225)
        Me.fraPrinter.TabIndex = 23
        Me.fraPrinter.TabStop = False
        Me.fraPrinter.Text = "&Printer"
        Me.fraPrinter.Visible = False
        '
        'chkIsPrintPreview
        '
        Me.chkIsPrintPreview.AutoSize = True
        Me.chkIsPrintPreview.Location = New System.Drawing.Point(143, 32)
        Me.chkIsPrintPreview.Name = "chkIsPrintPreview"
        Me.chkIsPrintPreview.Size = New System.Drawing.Size(192, 21)
        Me.chkIsPrintPreview.TabIndex = 30
        Me.chkIsPrintPreview.Text = "Print Preview before Printing"
        Me.chkIsPrintPreview.UseVisualStyleBackColor = True
        '
        'sptNumCopies
        '
        Me.sptNumCopies.Location = New System.Drawing.Point(208, 176)
        Me.sptNumCopies.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.sptNumCopies.Name = "sptNumCopies"
        Me.sptNumCopies.Size = New System.Drawing.Size(65, 25)
        Me.sptNumCopies.TabIndex = 28
        Me.sptNumCopies.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptNumCopies.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblNumCopies
        '
        Me.lblNumCopies.AutoSize = True
        Me.lblNumCopies.Location = New System.Drawing.Point(75, 179)
        Me.lblNumCopies.Name = "lblNumCopies"
        Me.lblNumCopies.Size = New System.Drawing.Size(119, 17)
        Me.lblNumCopies.TabIndex = 29
        Me.lblNumCopies.Text = "Number of Copies:"
        '
        'cmdPrinter
        '
        Me.cmdPrinter.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrinter.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrinter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrinter.Location = New System.Drawing.Point(16, 24)
        Me.cmdPrinter.Name = "cmdPrinter"
        Me.cmdPrinter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrinter.Size = New System.Drawing.Size(105, 31)
        Me.cmdPrinter.TabIndex = 24
        Me.cmdPrinter.Text = "&Select Printer"
        Me.cmdPrinter.UseVisualStyleBackColor = True
        '
        'PrnLab
        '
        Me.PrnLab.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PrnLab.BackColor = System.Drawing.Color.Transparent
        Me.PrnLab.Cursor = System.Windows.Forms.Cursors.Default
        Me.PrnLab.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PrnLab.Location = New System.Drawing.Point(16, 64)
        Me.PrnLab.Name = "PrnLab"
        Me.PrnLab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrnLab.Size = New System.Drawing.Size(369, 65)
        Me.PrnLab.TabIndex = 25
        Me.PrnLab.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'fraHeader
        '
        Me.fraHeader.BackColor = System.Drawing.SystemColors.Control
        Me.fraHeader.Controls.Add(Me.HeaderText)
        Me.fraHeader.Controls.Add(Me.PageChk)
        Me.fraHeader.Controls.Add(Me.DateChk)
        Me.fraHeader.Controls.Add(Me.HeaderLab)
        Me.fraHeader.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraHeader.Location = New System.Drawing.Point(208, 32)
        Me.fraHeader.Name = "fraHeader"
        Me.fraHeader.Padding = New System.Windows.Forms.Padding(0)
        Me.fraHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraHeader.Size = New System.Drawing.Size(393, 89)
        Me.fraHeader.TabIndex = 18
        Me.fraHeader.TabStop = False
        Me.fraHeader.Text = "&Header and Footer"
        Me.fraHeader.Visible = False
        '
        'HeaderText
        '
        Me.HeaderText.AcceptsReturn = True
        Me.HeaderText.BackColor = System.Drawing.SystemColors.Window
        Me.HeaderText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.HeaderText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.HeaderText.Location = New System.Drawing.Point(104, 22)
        Me.HeaderText.MaxLength = 0
        Me.HeaderText.Name = "HeaderText"
        Me.HeaderText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HeaderText.Size = New System.Drawing.Size(209, 25)
        Me.HeaderText.TabIndex = 20
        '
        'PageChk
        '
        Me.PageChk.AutoSize = True
        Me.PageChk.BackColor = System.Drawing.SystemColors.Control
        Me.PageChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.PageChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PageChk.Location = New System.Drawing.Point(168, 56)
        Me.PageChk.Name = "PageChk"
        Me.PageChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PageChk.Size = New System.Drawing.Size(159, 21)
        Me.PageChk.TabIndex = 22
        Me.PageChk.Text = "Include Page Numbers"
        Me.PageChk.UseVisualStyleBackColor = True
        '
        'DateChk
        '
        Me.DateChk.AutoSize = True
        Me.DateChk.BackColor = System.Drawing.SystemColors.Control
        Me.DateChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.DateChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DateChk.Location = New System.Drawing.Point(32, 56)
        Me.DateChk.Name = "DateChk"
        Me.DateChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DateChk.Size = New System.Drawing.Size(99, 21)
        Me.DateChk.TabIndex = 21
        Me.DateChk.Text = "Include Date"
        Me.DateChk.UseVisualStyleBackColor = True
        '
        'HeaderLab
        '
        Me.HeaderLab.AutoSize = True
        Me.HeaderLab.BackColor = System.Drawing.Color.Transparent
        Me.HeaderLab.Cursor = System.Windows.Forms.Cursors.Default
        Me.HeaderLab.ForeColor = System.Drawing.SystemColors.WindowText
        Me.HeaderLab.Location = New System.Drawing.Point(13, 25)
        Me.HeaderLab.Name = "HeaderLab"
        Me.HeaderLab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HeaderLab.Size = New System.Drawing.Size(81, 17)
        Me.HeaderLab.TabIndex = 19
        Me.HeaderLab.Text = "Header Text:"
        '
        'lblFormatTitle2
        '
        Me.lblFormatTitle2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFormatTitle2.BackColor = System.Drawing.Color.Transparent
        Me.lblFormatTitle2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFormatTitle2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFormatTitle2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFormatTitle2.Location = New System.Drawing.Point(16, 40)
        Me.lblFormatTitle2.Name = "lblFormatTitle2"
        Me.lblFormatTitle2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFormatTitle2.Size = New System.Drawing.Size(177, 25)
        Me.lblFormatTitle2.TabIndex = 2
        Me.lblFormatTitle2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblFormatTitle1
        '
        Me.lblFormatTitle1.AutoSize = True
        Me.lblFormatTitle1.BackColor = System.Drawing.Color.Transparent
        Me.lblFormatTitle1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFormatTitle1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFormatTitle1.Location = New System.Drawing.Point(8, 8)
        Me.lblFormatTitle1.Name = "lblFormatTitle1"
        Me.lblFormatTitle1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFormatTitle1.Size = New System.Drawing.Size(0, 17)
        Me.lblFormatTitle1.TabIndex = 0
        '
        'frmPrintWizardCal20
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(609, 408)
        Me.Controls.Add(Me.fraHeader)
        Me.Controls.Add(Me.fraFormatOptsDay)
        Me.Controls.Add(Me.fraFormatOptsMonth)
        Me.Controls.Add(Me.picPaperFormat)
        Me.Controls.Add(Me.fraFormatOptsWeek)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.FormatPic)
        Me.Controls.Add(Me.cmdFinish)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdBack)
        Me.Controls.Add(Me.lblFormatTitle2)
        Me.Controls.Add(Me.lblFormatTitle1)
        Me.Controls.Add(Me.fraDateRange)
        Me.Controls.Add(Me.fraEventData)
        Me.Controls.Add(Me.fraPrinter)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(35, 91)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintWizardCal20"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Calendar Wizard"
        Me.fraEventData.ResumeLayout(False)
        Me.fraEventData.PerformLayout()
        Me.picSelectData.ResumeLayout(False)
        Me.picSelectData.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.fraFormatOptsMonth.ResumeLayout(False)
        Me.fraFormatOptsMonth.PerformLayout()
        Me.picPaperFormat.ResumeLayout(False)
        Me.picPaperFormat.PerformLayout()
        Me.fraFormatOptsWeek.ResumeLayout(False)
        Me.fraFormatOptsWeek.PerformLayout()
        Me.fraFormatOptsDay.ResumeLayout(False)
        Me.fraFormatOptsDay.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.FormatPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraDateRange.ResumeLayout(False)
        Me.fraDateRange.PerformLayout()
        Me.fraPrinter.ResumeLayout(False)
        Me.fraPrinter.PerformLayout()
        CType(Me.sptNumCopies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraHeader.ResumeLayout(False)
        Me.fraHeader.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private ToolTip1 As System.Windows.Forms.ToolTip
    Private WithEvents chkDoneTask As System.Windows.Forms.CheckBox
    Private WithEvents chkAppt As System.Windows.Forms.CheckBox
    Private WithEvents chkAllDay As System.Windows.Forms.CheckBox
    Private WithEvents lstCalData As System.Windows.Forms.CheckedListBox
    Private WithEvents chkTask As System.Windows.Forms.CheckBox
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents picSelectData As System.Windows.Forms.Panel
    Private WithEvents BlankChk As System.Windows.Forms.CheckBox
    Private WithEvents fraEventData As System.Windows.Forms.GroupBox
    Private WithEvents chkMonthWrap As System.Windows.Forms.CheckBox
    Private WithEvents fraFormatOptsMonth As System.Windows.Forms.GroupBox
    Private WithEvents FormatCom As System.Windows.Forms.ComboBox
    Private WithEvents CatCom As System.Windows.Forms.ComboBox
    Private WithEvents cmdDeleteFormat As System.Windows.Forms.Button
    Private WithEvents cmdEditFormat As System.Windows.Forms.Button
    Private WithEvents cmdNewFormat As System.Windows.Forms.Button
    Private WithEvents LabelCatLab As System.Windows.Forms.Label
    Private WithEvents LabelFormatLab As System.Windows.Forms.Label
    Private WithEvents lblPaperFormat As System.Windows.Forms.Label
    Private WithEvents picPaperFormat As System.Windows.Forms.Panel
    Private WithEvents chkLinesWeek As System.Windows.Forms.CheckBox
    Private WithEvents fraFormatOptsWeek As System.Windows.Forms.GroupBox
    Private WithEvents DayPerPageChk As System.Windows.Forms.CheckBox
    Private WithEvents WeekPerColChk As System.Windows.Forms.CheckBox
    Private WithEvents WeekPerPageChk As System.Windows.Forms.CheckBox
    Private WithEvents chkLinesDay As System.Windows.Forms.CheckBox
    Private WithEvents DayPerColChk As System.Windows.Forms.CheckBox
    Private WithEvents SchChk As System.Windows.Forms.CheckBox
    Private WithEvents lstInterval As System.Windows.Forms.ListBox
    Private WithEvents lstEndTime As System.Windows.Forms.ListBox
    Private WithEvents lstStartTime As System.Windows.Forms.ListBox
    Private WithEvents lblInterval As System.Windows.Forms.Label
    Private WithEvents lblEndTime As System.Windows.Forms.Label
    Private WithEvents lblStartTime As System.Windows.Forms.Label
    Private WithEvents fraFormatOptsDay As System.Windows.Forms.GroupBox
    Private WithEvents cmdNext As System.Windows.Forms.Button
    Private WithEvents FormatPic As System.Windows.Forms.PictureBox
    Private WithEvents cmdFinish As System.Windows.Forms.Button
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents cmdBack As System.Windows.Forms.Button
    Private WithEvents Cal2 As rbCalendar4
    Private WithEvents Cal1 As rbCalendar4
    Private WithEvents cmdToday As rbButtonThin
    Private WithEvents cmdThisMonth As rbButtonThin
    Private WithEvents cmdThisWorkWeek As rbButtonThin
    Private WithEvents cmdThisWeek As rbButtonThin
    Private WithEvents cmdTomorrow As rbButtonThin
    Private WithEvents cmdNextWorkWeek As rbButtonThin
    Private WithEvents cmdNextWeek As rbButtonThin
    Private WithEvents cmdNextMonth As rbButtonThin
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents fraDateRange As System.Windows.Forms.GroupBox
    Private WithEvents cmdPrinter As System.Windows.Forms.Button
    Private WithEvents PrnLab As System.Windows.Forms.Label
    Private WithEvents fraPrinter As System.Windows.Forms.GroupBox
    Private WithEvents HeaderText As System.Windows.Forms.TextBox
    Private WithEvents PageChk As System.Windows.Forms.CheckBox
    Private WithEvents DateChk As System.Windows.Forms.CheckBox
    Private WithEvents HeaderLab As System.Windows.Forms.Label
    Private WithEvents fraHeader As System.Windows.Forms.GroupBox
    Private WithEvents lblFormatTitle2 As System.Windows.Forms.Label
    Private WithEvents lblFormatTitle1 As System.Windows.Forms.Label
    Private WithEvents sptNumCopies As System.Windows.Forms.NumericUpDown
    Private WithEvents lblNumCopies As System.Windows.Forms.Label
    Private WithEvents chkIsPrintPreview As System.Windows.Forms.CheckBox
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents Panel4 As System.Windows.Forms.Panel
    Private WithEvents Panel3 As System.Windows.Forms.Panel
    Private WithEvents Panel2 As System.Windows.Forms.Panel
End Class
End Namespace
