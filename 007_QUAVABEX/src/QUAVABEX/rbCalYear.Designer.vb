Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rbCalYear
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdRight = New QUAVABEX.rbButtonThin()
        Me.lstYear = New System.Windows.Forms.ListBox()
        Me.Cal1 = New QUAVABEX.rbCalendar4()
        Me.Cal2 = New QUAVABEX.rbCalendar4()
        Me.Cal3 = New QUAVABEX.rbCalendar4()
        Me.Cal4 = New QUAVABEX.rbCalendar4()
        Me.Cal5 = New QUAVABEX.rbCalendar4()
        Me.Cal6 = New QUAVABEX.rbCalendar4()
        Me.Cal7 = New QUAVABEX.rbCalendar4()
        Me.Cal8 = New QUAVABEX.rbCalendar4()
        Me.Cal9 = New QUAVABEX.rbCalendar4()
        Me.Cal10 = New QUAVABEX.rbCalendar4()
        Me.Cal11 = New QUAVABEX.rbCalendar4()
        Me.Cal12 = New QUAVABEX.rbCalendar4()
        Me.cmdYear = New QUAVABEX.rbButtonThin()
        Me.cmdBack1 = New QUAVABEX.rbButtonThin()
        Me.cmdBack2 = New QUAVABEX.rbButtonThin()
        Me.cmdNext1 = New QUAVABEX.rbButtonThin()
        Me.cmdNext2 = New QUAVABEX.rbButtonThin()
        Me.cmdLeft = New QUAVABEX.rbButtonThin()
        Me.SuspendLayout()
        '
        'cmdRight
        '
        Me.cmdRight.Alignment = QUAVABEX.rbButtonThin.AlignConstants.rbCenter
        Me.cmdRight.Caption = "  "
        Me.cmdRight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRight.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdRight.HighlightWidth = 0
        Me.cmdRight.Location = New System.Drawing.Point(472, 0)
        Me.cmdRight.Name = "cmdRight"
        Me.cmdRight.Size = New System.Drawing.Size(33, 33)
        Me.cmdRight.TabIndex = 13
        Me.cmdRight.TabStop = False
        '
        'lstYear
        '
        Me.lstYear.BackColor = System.Drawing.SystemColors.Window
        Me.lstYear.ColumnWidth = 63
        Me.lstYear.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstYear.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstYear.ItemHeight = 17
        Me.lstYear.Location = New System.Drawing.Point(136, 32)
        Me.lstYear.MultiColumn = True
        Me.lstYear.Name = "lstYear"
        Me.lstYear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstYear.Size = New System.Drawing.Size(252, 276)
        Me.lstYear.TabIndex = 0
        Me.lstYear.Visible = False
        '
        'Cal1
        '
        Me.Cal1.AllowDrop = True
        Me.Cal1.BorderStyle = QUAVABEX.rbCalendar4.rbCalBorderStyles2.rbCal2BorderOff
        Me.Cal1.CloseButtonOn = False
        Me.Cal1.DayColor2On = True
        Me.Cal1.DayTagColorOn = True
        Me.Cal1.FocusDate = New Date(2013, 3, 15, 0, 0, 0, 0)
        Me.Cal1.FocusFrame = False
        Me.Cal1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cal1.HeadingIsBold = False
        Me.Cal1.HideHeading = False
        Me.Cal1.Location = New System.Drawing.Point(8, 40)
        Me.Cal1.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.Cal1.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.Cal1.Name = "Cal1"
        Me.Cal1.ScrollMonthOn = False
        Me.Cal1.ScrollYearOn = False
        Me.Cal1.ShowNextMonth = False
        Me.Cal1.ShowPrevMonth = False
        Me.Cal1.Size = New System.Drawing.Size(81, 81)
        Me.Cal1.StartOnMonday = False
        Me.Cal1.TabIndex = 1
        Me.Cal1.TodayColor = CType(255, Long)
        Me.Cal1.TodayIsBold = True
        Me.Cal1.TodayIsColored = True
        '
        'Cal2
        '
        Me.Cal2.AllowDrop = True
        Me.Cal2.BorderStyle = QUAVABEX.rbCalendar4.rbCalBorderStyles2.rbCal2BorderOff
        Me.Cal2.CloseButtonOn = False
        Me.Cal2.DayColor2On = True
        Me.Cal2.DayTagColorOn = True
        Me.Cal2.FocusDate = New Date(2013, 3, 15, 0, 0, 0, 0)
        Me.Cal2.FocusFrame = False
        Me.Cal2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cal2.HeadingIsBold = False
        Me.Cal2.HideHeading = False
        Me.Cal2.Location = New System.Drawing.Point(96, 40)
        Me.Cal2.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.Cal2.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.Cal2.Name = "Cal2"
        Me.Cal2.ScrollMonthOn = False
        Me.Cal2.ScrollYearOn = False
        Me.Cal2.ShowNextMonth = False
        Me.Cal2.ShowPrevMonth = False
        Me.Cal2.Size = New System.Drawing.Size(81, 81)
        Me.Cal2.StartOnMonday = False
        Me.Cal2.TabIndex = 2
        Me.Cal2.TodayColor = CType(255, Long)
        Me.Cal2.TodayIsBold = True
        Me.Cal2.TodayIsColored = True
        '
        'Cal3
        '
        Me.Cal3.AllowDrop = True
        Me.Cal3.BorderStyle = QUAVABEX.rbCalendar4.rbCalBorderStyles2.rbCal2BorderOff
        Me.Cal3.CloseButtonOn = False
        Me.Cal3.DayColor2On = True
        Me.Cal3.DayTagColorOn = True
        Me.Cal3.FocusDate = New Date(2013, 3, 15, 0, 0, 0, 0)
        Me.Cal3.FocusFrame = False
        Me.Cal3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cal3.HeadingIsBold = False
        Me.Cal3.HideHeading = False
        Me.Cal3.Location = New System.Drawing.Point(192, 40)
        Me.Cal3.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.Cal3.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.Cal3.Name = "Cal3"
        Me.Cal3.ScrollMonthOn = False
        Me.Cal3.ScrollYearOn = False
        Me.Cal3.ShowNextMonth = False
        Me.Cal3.ShowPrevMonth = False
        Me.Cal3.Size = New System.Drawing.Size(81, 81)
        Me.Cal3.StartOnMonday = False
        Me.Cal3.TabIndex = 3
        Me.Cal3.TodayColor = CType(255, Long)
        Me.Cal3.TodayIsBold = True
        Me.Cal3.TodayIsColored = True
        '
        'Cal4
        '
        Me.Cal4.AllowDrop = True
        Me.Cal4.BorderStyle = QUAVABEX.rbCalendar4.rbCalBorderStyles2.rbCal2BorderOff
        Me.Cal4.CloseButtonOn = False
        Me.Cal4.DayColor2On = True
        Me.Cal4.DayTagColorOn = True
        Me.Cal4.FocusDate = New Date(2013, 3, 15, 0, 0, 0, 0)
        Me.Cal4.FocusFrame = False
        Me.Cal4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cal4.HeadingIsBold = False
        Me.Cal4.HideHeading = False
        Me.Cal4.Location = New System.Drawing.Point(288, 40)
        Me.Cal4.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.Cal4.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.Cal4.Name = "Cal4"
        Me.Cal4.ScrollMonthOn = False
        Me.Cal4.ScrollYearOn = False
        Me.Cal4.ShowNextMonth = False
        Me.Cal4.ShowPrevMonth = False
        Me.Cal4.Size = New System.Drawing.Size(81, 81)
        Me.Cal4.StartOnMonday = False
        Me.Cal4.TabIndex = 4
        Me.Cal4.TodayColor = CType(255, Long)
        Me.Cal4.TodayIsBold = True
        Me.Cal4.TodayIsColored = True
        '
        'Cal5
        '
        Me.Cal5.AllowDrop = True
        Me.Cal5.BorderStyle = QUAVABEX.rbCalendar4.rbCalBorderStyles2.rbCal2BorderOff
        Me.Cal5.CloseButtonOn = False
        Me.Cal5.DayColor2On = True
        Me.Cal5.DayTagColorOn = True
        Me.Cal5.FocusDate = New Date(2013, 3, 15, 0, 0, 0, 0)
        Me.Cal5.FocusFrame = False
        Me.Cal5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cal5.HeadingIsBold = False
        Me.Cal5.HideHeading = False
        Me.Cal5.Location = New System.Drawing.Point(8, 128)
        Me.Cal5.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.Cal5.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.Cal5.Name = "Cal5"
        Me.Cal5.ScrollMonthOn = False
        Me.Cal5.ScrollYearOn = False
        Me.Cal5.ShowNextMonth = False
        Me.Cal5.ShowPrevMonth = False
        Me.Cal5.Size = New System.Drawing.Size(81, 81)
        Me.Cal5.StartOnMonday = False
        Me.Cal5.TabIndex = 5
        Me.Cal5.TodayColor = CType(255, Long)
        Me.Cal5.TodayIsBold = True
        Me.Cal5.TodayIsColored = True
        '
        'Cal6
        '
        Me.Cal6.AllowDrop = True
        Me.Cal6.BorderStyle = QUAVABEX.rbCalendar4.rbCalBorderStyles2.rbCal2BorderOff
        Me.Cal6.CloseButtonOn = False
        Me.Cal6.DayColor2On = True
        Me.Cal6.DayTagColorOn = True
        Me.Cal6.FocusDate = New Date(2013, 3, 15, 0, 0, 0, 0)
        Me.Cal6.FocusFrame = False
        Me.Cal6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cal6.HeadingIsBold = False
        Me.Cal6.HideHeading = False
        Me.Cal6.Location = New System.Drawing.Point(104, 128)
        Me.Cal6.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.Cal6.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.Cal6.Name = "Cal6"
        Me.Cal6.ScrollMonthOn = False
        Me.Cal6.ScrollYearOn = False
        Me.Cal6.ShowNextMonth = False
        Me.Cal6.ShowPrevMonth = False
        Me.Cal6.Size = New System.Drawing.Size(81, 81)
        Me.Cal6.StartOnMonday = False
        Me.Cal6.TabIndex = 6
        Me.Cal6.TodayColor = CType(255, Long)
        Me.Cal6.TodayIsBold = True
        Me.Cal6.TodayIsColored = True
        '
        'Cal7
        '
        Me.Cal7.AllowDrop = True
        Me.Cal7.BorderStyle = QUAVABEX.rbCalendar4.rbCalBorderStyles2.rbCal2BorderOff
        Me.Cal7.CloseButtonOn = False
        Me.Cal7.DayColor2On = True
        Me.Cal7.DayTagColorOn = True
        Me.Cal7.FocusDate = New Date(2013, 3, 15, 0, 0, 0, 0)
        Me.Cal7.FocusFrame = False
        Me.Cal7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cal7.HeadingIsBold = False
        Me.Cal7.HideHeading = False
        Me.Cal7.Location = New System.Drawing.Point(192, 128)
        Me.Cal7.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.Cal7.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.Cal7.Name = "Cal7"
        Me.Cal7.ScrollMonthOn = False
        Me.Cal7.ScrollYearOn = False
        Me.Cal7.ShowNextMonth = False
        Me.Cal7.ShowPrevMonth = False
        Me.Cal7.Size = New System.Drawing.Size(81, 81)
        Me.Cal7.StartOnMonday = False
        Me.Cal7.TabIndex = 7
        Me.Cal7.TodayColor = CType(255, Long)
        Me.Cal7.TodayIsBold = True
        Me.Cal7.TodayIsColored = True
        '
        'Cal8
        '
        Me.Cal8.AllowDrop = True
        Me.Cal8.BorderStyle = QUAVABEX.rbCalendar4.rbCalBorderStyles2.rbCal2BorderOff
        Me.Cal8.CloseButtonOn = False
        Me.Cal8.DayColor2On = True
        Me.Cal8.DayTagColorOn = True
        Me.Cal8.FocusDate = New Date(2013, 3, 15, 0, 0, 0, 0)
        Me.Cal8.FocusFrame = False
        Me.Cal8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cal8.HeadingIsBold = False
        Me.Cal8.HideHeading = False
        Me.Cal8.Location = New System.Drawing.Point(288, 128)
        Me.Cal8.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.Cal8.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.Cal8.Name = "Cal8"
        Me.Cal8.ScrollMonthOn = False
        Me.Cal8.ScrollYearOn = False
        Me.Cal8.ShowNextMonth = False
        Me.Cal8.ShowPrevMonth = False
        Me.Cal8.Size = New System.Drawing.Size(81, 81)
        Me.Cal8.StartOnMonday = False
        Me.Cal8.TabIndex = 8
        Me.Cal8.TodayColor = CType(255, Long)
        Me.Cal8.TodayIsBold = True
        Me.Cal8.TodayIsColored = True
        '
        'Cal9
        '
        Me.Cal9.AllowDrop = True
        Me.Cal9.BorderStyle = QUAVABEX.rbCalendar4.rbCalBorderStyles2.rbCal2BorderOff
        Me.Cal9.CloseButtonOn = False
        Me.Cal9.DayColor2On = True
        Me.Cal9.DayTagColorOn = True
        Me.Cal9.FocusDate = New Date(2013, 3, 15, 0, 0, 0, 0)
        Me.Cal9.FocusFrame = False
        Me.Cal9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cal9.HeadingIsBold = False
        Me.Cal9.HideHeading = False
        Me.Cal9.Location = New System.Drawing.Point(8, 216)
        Me.Cal9.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.Cal9.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.Cal9.Name = "Cal9"
        Me.Cal9.ScrollMonthOn = False
        Me.Cal9.ScrollYearOn = False
        Me.Cal9.ShowNextMonth = False
        Me.Cal9.ShowPrevMonth = False
        Me.Cal9.Size = New System.Drawing.Size(81, 81)
        Me.Cal9.StartOnMonday = False
        Me.Cal9.TabIndex = 9
        Me.Cal9.TodayColor = CType(255, Long)
        Me.Cal9.TodayIsBold = True
        Me.Cal9.TodayIsColored = True
        '
        'Cal10
        '
        Me.Cal10.AllowDrop = True
        Me.Cal10.BorderStyle = QUAVABEX.rbCalendar4.rbCalBorderStyles2.rbCal2BorderOff
        Me.Cal10.CloseButtonOn = False
        Me.Cal10.DayColor2On = True
        Me.Cal10.DayTagColorOn = True
        Me.Cal10.FocusDate = New Date(2013, 3, 15, 0, 0, 0, 0)
        Me.Cal10.FocusFrame = False
        Me.Cal10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cal10.HeadingIsBold = False
        Me.Cal10.HideHeading = False
        Me.Cal10.Location = New System.Drawing.Point(104, 216)
        Me.Cal10.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.Cal10.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.Cal10.Name = "Cal10"
        Me.Cal10.ScrollMonthOn = False
        Me.Cal10.ScrollYearOn = False
        Me.Cal10.ShowNextMonth = False
        Me.Cal10.ShowPrevMonth = False
        Me.Cal10.Size = New System.Drawing.Size(81, 81)
        Me.Cal10.StartOnMonday = False
        Me.Cal10.TabIndex = 10
        Me.Cal10.TodayColor = CType(255, Long)
        Me.Cal10.TodayIsBold = True
        Me.Cal10.TodayIsColored = True
        '
        'Cal11
        '
        Me.Cal11.AllowDrop = True
        Me.Cal11.BorderStyle = QUAVABEX.rbCalendar4.rbCalBorderStyles2.rbCal2BorderOff
        Me.Cal11.CloseButtonOn = False
        Me.Cal11.DayColor2On = True
        Me.Cal11.DayTagColorOn = True
        Me.Cal11.FocusDate = New Date(2013, 3, 15, 0, 0, 0, 0)
        Me.Cal11.FocusFrame = False
        Me.Cal11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cal11.HeadingIsBold = False
        Me.Cal11.HideHeading = False
        Me.Cal11.Location = New System.Drawing.Point(192, 216)
        Me.Cal11.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.Cal11.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.Cal11.Name = "Cal11"
        Me.Cal11.ScrollMonthOn = False
        Me.Cal11.ScrollYearOn = False
        Me.Cal11.ShowNextMonth = False
        Me.Cal11.ShowPrevMonth = False
        Me.Cal11.Size = New System.Drawing.Size(81, 81)
        Me.Cal11.StartOnMonday = False
        Me.Cal11.TabIndex = 11
        Me.Cal11.TodayColor = CType(255, Long)
        Me.Cal11.TodayIsBold = True
        Me.Cal11.TodayIsColored = True
        '
        'Cal12
        '
        Me.Cal12.AllowDrop = True
        Me.Cal12.BorderStyle = QUAVABEX.rbCalendar4.rbCalBorderStyles2.rbCal2BorderOff
        Me.Cal12.CloseButtonOn = False
        Me.Cal12.DayColor2On = True
        Me.Cal12.DayTagColorOn = True
        Me.Cal12.FocusDate = New Date(2013, 3, 15, 0, 0, 0, 0)
        Me.Cal12.FocusFrame = False
        Me.Cal12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cal12.HeadingIsBold = False
        Me.Cal12.HideHeading = False
        Me.Cal12.Location = New System.Drawing.Point(288, 216)
        Me.Cal12.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.Cal12.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.Cal12.Name = "Cal12"
        Me.Cal12.ScrollMonthOn = False
        Me.Cal12.ScrollYearOn = False
        Me.Cal12.ShowNextMonth = False
        Me.Cal12.ShowPrevMonth = False
        Me.Cal12.Size = New System.Drawing.Size(145, 121)
        Me.Cal12.StartOnMonday = False
        Me.Cal12.TabIndex = 12
        Me.Cal12.TodayColor = CType(255, Long)
        Me.Cal12.TodayIsBold = True
        Me.Cal12.TodayIsColored = True
        '
        'cmdYear
        '
        Me.cmdYear.Alignment = QUAVABEX.rbButtonThin.AlignConstants.rbCenter
        Me.cmdYear.Caption = "2005"
        Me.cmdYear.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdYear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdYear.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdYear.HighlightWidth = 0
        Me.cmdYear.Location = New System.Drawing.Point(114, 0)
        Me.cmdYear.Name = "cmdYear"
        Me.cmdYear.Size = New System.Drawing.Size(113, 33)
        Me.cmdYear.TabIndex = 14
        Me.cmdYear.TabStop = False
        '
        'cmdBack1
        '
        Me.cmdBack1.Alignment = QUAVABEX.rbButtonThin.AlignConstants.rbCenter
        Me.cmdBack1.Caption = "2004"
        Me.cmdBack1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBack1.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdBack1.HighlightWidth = 0
        Me.cmdBack1.Location = New System.Drawing.Point(57, 0)
        Me.cmdBack1.Name = "cmdBack1"
        Me.cmdBack1.Size = New System.Drawing.Size(57, 33)
        Me.cmdBack1.TabIndex = 15
        Me.cmdBack1.TabStop = False
        '
        'cmdBack2
        '
        Me.cmdBack2.Alignment = QUAVABEX.rbButtonThin.AlignConstants.rbCenter
        Me.cmdBack2.Caption = "2003"
        Me.cmdBack2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBack2.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdBack2.HighlightWidth = 0
        Me.cmdBack2.Location = New System.Drawing.Point(0, 0)
        Me.cmdBack2.Name = "cmdBack2"
        Me.cmdBack2.Size = New System.Drawing.Size(57, 33)
        Me.cmdBack2.TabIndex = 16
        Me.cmdBack2.TabStop = False
        '
        'cmdNext1
        '
        Me.cmdNext1.Alignment = QUAVABEX.rbButtonThin.AlignConstants.rbCenter
        Me.cmdNext1.Caption = "2006"
        Me.cmdNext1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNext1.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdNext1.HighlightWidth = 0
        Me.cmdNext1.Location = New System.Drawing.Point(227, 0)
        Me.cmdNext1.Name = "cmdNext1"
        Me.cmdNext1.Size = New System.Drawing.Size(57, 33)
        Me.cmdNext1.TabIndex = 17
        Me.cmdNext1.TabStop = False
        '
        'cmdNext2
        '
        Me.cmdNext2.Alignment = QUAVABEX.rbButtonThin.AlignConstants.rbCenter
        Me.cmdNext2.Caption = "2007"
        Me.cmdNext2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNext2.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdNext2.HighlightWidth = 0
        Me.cmdNext2.Location = New System.Drawing.Point(284, 0)
        Me.cmdNext2.Name = "cmdNext2"
        Me.cmdNext2.Size = New System.Drawing.Size(57, 33)
        Me.cmdNext2.TabIndex = 18
        Me.cmdNext2.TabStop = False
        '
        'cmdLeft
        '
        Me.cmdLeft.Alignment = QUAVABEX.rbButtonThin.AlignConstants.rbCenter
        Me.cmdLeft.Caption = "  "
        Me.cmdLeft.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLeft.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdLeft.HighlightWidth = 0
        Me.cmdLeft.Location = New System.Drawing.Point(408, 0)
        Me.cmdLeft.Name = "cmdLeft"
        Me.cmdLeft.Size = New System.Drawing.Size(41, 33)
        Me.cmdLeft.TabIndex = 19
        Me.cmdLeft.TabStop = False
        '
        'rbCalYear
        '
        Me.Controls.Add(Me.cmdRight)
        Me.Controls.Add(Me.lstYear)
        Me.Controls.Add(Me.Cal1)
        Me.Controls.Add(Me.Cal2)
        Me.Controls.Add(Me.Cal3)
        Me.Controls.Add(Me.Cal4)
        Me.Controls.Add(Me.Cal5)
        Me.Controls.Add(Me.Cal6)
        Me.Controls.Add(Me.Cal7)
        Me.Controls.Add(Me.Cal8)
        Me.Controls.Add(Me.Cal9)
        Me.Controls.Add(Me.Cal10)
        Me.Controls.Add(Me.Cal11)
        Me.Controls.Add(Me.Cal12)
        Me.Controls.Add(Me.cmdYear)
        Me.Controls.Add(Me.cmdBack1)
        Me.Controls.Add(Me.cmdBack2)
        Me.Controls.Add(Me.cmdNext1)
        Me.Controls.Add(Me.cmdNext2)
        Me.Controls.Add(Me.cmdLeft)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "rbCalYear"
        Me.Size = New System.Drawing.Size(514, 240)
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents cmdRight As rbButtonThin
    Private WithEvents lstYear As System.Windows.Forms.ListBox
    Private WithEvents Cal1 As rbCalendar4
    Private WithEvents Cal2 As rbCalendar4
    Private WithEvents Cal3 As rbCalendar4
    Private WithEvents Cal4 As rbCalendar4
    Private WithEvents Cal5 As rbCalendar4
    Private WithEvents Cal6 As rbCalendar4
    Private WithEvents Cal7 As rbCalendar4
    Private WithEvents Cal8 As rbCalendar4
    Private WithEvents Cal9 As rbCalendar4
    Private WithEvents Cal10 As rbCalendar4
    Private WithEvents Cal11 As rbCalendar4
    Private WithEvents Cal12 As rbCalendar4
    Private WithEvents cmdYear As rbButtonThin
    Private WithEvents cmdBack1 As rbButtonThin
    Private WithEvents cmdBack2 As rbButtonThin
    Private WithEvents cmdNext1 As rbButtonThin
    Private WithEvents cmdNext2 As rbButtonThin
    Private WithEvents cmdLeft As rbButtonThin
    Private ToolTip1 As System.Windows.Forms.ToolTip
End Class
End Namespace
