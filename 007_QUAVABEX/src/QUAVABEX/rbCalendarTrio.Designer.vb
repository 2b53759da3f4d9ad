Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rbCalendarTrio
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
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdMoveNextMonth = New QUAVABEX.rbButtonArrow
        Me.cmdMoveNextWeek = New QUAVABEX.rbButtonArrow
        Me.cmdMoveNextDay = New QUAVABEX.rbButtonArrow
        Me.cmdMovePrevMonth = New QUAVABEX.rbButtonArrow
        Me.cmdMovePrevWeek = New QUAVABEX.rbButtonArrow
        Me.cmdMovePrevDay = New QUAVABEX.rbButtonArrow
        Me.picMiniCals = New System.Windows.Forms.Panel
        Me.cboMonth = New System.Windows.Forms.ComboBox
        Me.cboYear = New System.Windows.Forms.ComboBox
        Me.cmdMoveToday = New QUAVABEX.rbButtonThin
        Me.calDate = New QUAVABEX.rbCalendar4
        Me.cmdShowCalPrev2 = New QUAVABEX.rbButtonArrow
        Me.cmdShowCalPrev1 = New QUAVABEX.rbButtonThin
        Me.calPrev = New QUAVABEX.rbCalendar4
        Me.calNext = New QUAVABEX.rbCalendar4
        Me.cmdShowCalNext2 = New QUAVABEX.rbButtonArrow
        Me.cmdShowCalNext1 = New QUAVABEX.rbButtonThin
        Me.picMiniCals.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdMoveNextMonth
        '
        Me.cmdMoveNextMonth.ArrowDirection = QUAVABEX.rbButtonArrow.rbBtnArrowDirection.rbBtnArrowDirection_Right
        Me.cmdMoveNextMonth.BorderIsRegular = False
        Me.cmdMoveNextMonth.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMoveNextMonth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmdMoveNextMonth.Location = New System.Drawing.Point(137, 0)
        Me.cmdMoveNextMonth.MaxArrowWidth = 15
        Me.cmdMoveNextMonth.Name = "cmdMoveNextMonth"
        Me.cmdMoveNextMonth.Size = New System.Drawing.Size(16, 25)
        Me.cmdMoveNextMonth.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cmdMoveNextMonth, "Next Month")
        '
        'cmdMoveNextWeek
        '
        Me.cmdMoveNextWeek.ArrowDirection = QUAVABEX.rbButtonArrow.rbBtnArrowDirection.rbBtnArrowDirection_Right
        Me.cmdMoveNextWeek.BorderIsRegular = False
        Me.cmdMoveNextWeek.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMoveNextWeek.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmdMoveNextWeek.Location = New System.Drawing.Point(121, 0)
        Me.cmdMoveNextWeek.MaxArrowWidth = 11
        Me.cmdMoveNextWeek.Name = "cmdMoveNextWeek"
        Me.cmdMoveNextWeek.Size = New System.Drawing.Size(16, 25)
        Me.cmdMoveNextWeek.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.cmdMoveNextWeek, "Next Week")
        '
        'cmdMoveNextDay
        '
        Me.cmdMoveNextDay.ArrowDirection = QUAVABEX.rbButtonArrow.rbBtnArrowDirection.rbBtnArrowDirection_Right
        Me.cmdMoveNextDay.BorderIsRegular = False
        Me.cmdMoveNextDay.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMoveNextDay.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmdMoveNextDay.Location = New System.Drawing.Point(105, 0)
        Me.cmdMoveNextDay.MaxArrowWidth = 7
        Me.cmdMoveNextDay.Name = "cmdMoveNextDay"
        Me.cmdMoveNextDay.Size = New System.Drawing.Size(16, 25)
        Me.cmdMoveNextDay.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.cmdMoveNextDay, "Next Day")
        '
        'cmdMovePrevMonth
        '
        Me.cmdMovePrevMonth.ArrowDirection = QUAVABEX.rbButtonArrow.rbBtnArrowDirection.rbBtnArrowDirection_Left
        Me.cmdMovePrevMonth.BorderIsRegular = False
        Me.cmdMovePrevMonth.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMovePrevMonth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmdMovePrevMonth.Location = New System.Drawing.Point(0, 0)
        Me.cmdMovePrevMonth.MaxArrowWidth = 15
        Me.cmdMovePrevMonth.Name = "cmdMovePrevMonth"
        Me.cmdMovePrevMonth.Size = New System.Drawing.Size(16, 25)
        Me.cmdMovePrevMonth.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.cmdMovePrevMonth, "Previous Month")
        '
        'cmdMovePrevWeek
        '
        Me.cmdMovePrevWeek.ArrowDirection = QUAVABEX.rbButtonArrow.rbBtnArrowDirection.rbBtnArrowDirection_Left
        Me.cmdMovePrevWeek.BorderIsRegular = False
        Me.cmdMovePrevWeek.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMovePrevWeek.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmdMovePrevWeek.Location = New System.Drawing.Point(16, 0)
        Me.cmdMovePrevWeek.MaxArrowWidth = 11
        Me.cmdMovePrevWeek.Name = "cmdMovePrevWeek"
        Me.cmdMovePrevWeek.Size = New System.Drawing.Size(16, 25)
        Me.cmdMovePrevWeek.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.cmdMovePrevWeek, "Previous Week")
        '
        'cmdMovePrevDay
        '
        Me.cmdMovePrevDay.ArrowDirection = QUAVABEX.rbButtonArrow.rbBtnArrowDirection.rbBtnArrowDirection_Left
        Me.cmdMovePrevDay.BorderIsRegular = False
        Me.cmdMovePrevDay.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMovePrevDay.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmdMovePrevDay.Location = New System.Drawing.Point(32, 0)
        Me.cmdMovePrevDay.MaxArrowWidth = 7
        Me.cmdMovePrevDay.Name = "cmdMovePrevDay"
        Me.cmdMovePrevDay.Size = New System.Drawing.Size(16, 25)
        Me.cmdMovePrevDay.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.cmdMovePrevDay, "Previous Day")
        '
        'picMiniCals
        '
        Me.picMiniCals.BackColor = System.Drawing.SystemColors.Control
        Me.picMiniCals.Controls.Add(Me.cboMonth)
        Me.picMiniCals.Controls.Add(Me.cboYear)
        Me.picMiniCals.Controls.Add(Me.cmdMoveToday)
        Me.picMiniCals.Controls.Add(Me.cmdMoveNextMonth)
        Me.picMiniCals.Controls.Add(Me.cmdMoveNextWeek)
        Me.picMiniCals.Controls.Add(Me.cmdMoveNextDay)
        Me.picMiniCals.Controls.Add(Me.cmdMovePrevMonth)
        Me.picMiniCals.Controls.Add(Me.calDate)
        Me.picMiniCals.Controls.Add(Me.cmdMovePrevWeek)
        Me.picMiniCals.Controls.Add(Me.cmdMovePrevDay)
        Me.picMiniCals.Cursor = System.Windows.Forms.Cursors.Default
        Me.picMiniCals.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMiniCals.Location = New System.Drawing.Point(0, 16)
        Me.picMiniCals.Name = "picMiniCals"
        Me.picMiniCals.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMiniCals.Size = New System.Drawing.Size(153, 188)
        Me.picMiniCals.TabIndex = 1
        Me.picMiniCals.Visible = False
        '
        'cboMonth
        '
        Me.cboMonth.BackColor = System.Drawing.SystemColors.Control
        Me.cboMonth.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cboMonth.Location = New System.Drawing.Point(0, 26)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboMonth.Size = New System.Drawing.Size(77, 25)
        Me.cboMonth.TabIndex = 3
        Me.cboMonth.TabStop = False
        '
        'cboYear
        '
        Me.cboYear.BackColor = System.Drawing.SystemColors.Control
        Me.cboYear.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboYear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cboYear.Location = New System.Drawing.Point(77, 26)
        Me.cboYear.Name = "cboYear"
        Me.cboYear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboYear.Size = New System.Drawing.Size(76, 25)
        Me.cboYear.TabIndex = 2
        Me.cboYear.TabStop = False
        '
        'cmdMoveToday
        '
        Me.cmdMoveToday.Alignment = 0
        Me.cmdMoveToday.Caption = "Today"
        Me.cmdMoveToday.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMoveToday.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMoveToday.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMoveToday.HighlightWidth = 2
        Me.cmdMoveToday.Location = New System.Drawing.Point(48, 0)
        Me.cmdMoveToday.Name = "cmdMoveToday"
        Me.cmdMoveToday.Size = New System.Drawing.Size(57, 25)
        Me.cmdMoveToday.TabIndex = 4
        Me.cmdMoveToday.TabStop = False
        '
        'calDate
        '
        Me.calDate.AllowDrop = True
        Me.calDate.BorderStyle = QUAVABEX.rbCalendar4.rbCalBorderStyles2.rbCal2BorderOff
        Me.calDate.CloseButtonOn = False
        Me.calDate.DayColor2On = True
        Me.calDate.DayTagColorOn = True
        Me.calDate.FocusDate = New Date(2011, 9, 30, 0, 0, 0, 0)
        Me.calDate.FocusFrame = True
        Me.calDate.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.calDate.HeadingIsBold = False
        Me.calDate.HideHeading = True
        Me.calDate.Location = New System.Drawing.Point(0, 52)
        Me.calDate.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.calDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.calDate.Name = "calDate"
        Me.calDate.ScrollMonthOn = False
        Me.calDate.ScrollYearOn = False
        Me.calDate.ShowNextMonth = False
        Me.calDate.ShowPrevMonth = False
        Me.calDate.Size = New System.Drawing.Size(153, 136)
        Me.calDate.StartOnMonday = False
        Me.calDate.TabIndex = 5
        Me.calDate.TodayColor = CType(255, Long)
        Me.calDate.TodayIsBold = True
        Me.calDate.TodayIsColored = True
        '
        'cmdShowCalPrev2
        '
        Me.cmdShowCalPrev2.ArrowDirection = QUAVABEX.rbButtonArrow.rbBtnArrowDirection.rbBtnArrowDirection_Down
        Me.cmdShowCalPrev2.BorderIsRegular = False
        Me.cmdShowCalPrev2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShowCalPrev2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmdShowCalPrev2.Location = New System.Drawing.Point(120, 0)
        Me.cmdShowCalPrev2.MaxArrowWidth = 0
        Me.cmdShowCalPrev2.Name = "cmdShowCalPrev2"
        Me.cmdShowCalPrev2.Size = New System.Drawing.Size(17, 21)
        Me.cmdShowCalPrev2.TabIndex = 2
        Me.cmdShowCalPrev2.Visible = False
        '
        'cmdShowCalPrev1
        '
        Me.cmdShowCalPrev1.Alignment = 0
        Me.cmdShowCalPrev1.Caption = "Show Prev Month"
        Me.cmdShowCalPrev1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShowCalPrev1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShowCalPrev1.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdShowCalPrev1.HighlightWidth = 0
        Me.cmdShowCalPrev1.Location = New System.Drawing.Point(0, 0)
        Me.cmdShowCalPrev1.Name = "cmdShowCalPrev1"
        Me.cmdShowCalPrev1.Size = New System.Drawing.Size(121, 21)
        Me.cmdShowCalPrev1.TabIndex = 0
        Me.cmdShowCalPrev1.Visible = False
        '
        'calPrev
        '
        Me.calPrev.AllowDrop = True
        Me.calPrev.BorderStyle = QUAVABEX.rbCalendar4.rbCalBorderStyles2.rbCal2BorderOff
        Me.calPrev.CloseButtonOn = True
        Me.calPrev.DayColor2On = True
        Me.calPrev.DayTagColorOn = True
        Me.calPrev.FocusDate = New Date(2011, 9, 30, 0, 0, 0, 0)
        Me.calPrev.FocusFrame = False
        Me.calPrev.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.calPrev.HeadingIsBold = False
        Me.calPrev.HideHeading = False
        Me.calPrev.Location = New System.Drawing.Point(176, 240)
        Me.calPrev.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.calPrev.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.calPrev.Name = "calPrev"
        Me.calPrev.ScrollMonthOn = False
        Me.calPrev.ScrollYearOn = False
        Me.calPrev.ShowNextMonth = False
        Me.calPrev.ShowPrevMonth = True
        Me.calPrev.Size = New System.Drawing.Size(153, 152)
        Me.calPrev.StartOnMonday = False
        Me.calPrev.TabIndex = 6
        Me.calPrev.TabStop = False
        Me.calPrev.TodayColor = CType(255, Long)
        Me.calPrev.TodayIsBold = True
        Me.calPrev.TodayIsColored = True
        Me.calPrev.Visible = False
        '
        'calNext
        '
        Me.calNext.AllowDrop = True
        Me.calNext.BorderStyle = QUAVABEX.rbCalendar4.rbCalBorderStyles2.rbCal2BorderOff
        Me.calNext.CloseButtonOn = True
        Me.calNext.DayColor2On = True
        Me.calNext.DayTagColorOn = True
        Me.calNext.FocusDate = New Date(2011, 9, 30, 0, 0, 0, 0)
        Me.calNext.FocusFrame = False
        Me.calNext.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.calNext.HeadingIsBold = False
        Me.calNext.HideHeading = False
        Me.calNext.Location = New System.Drawing.Point(0, 240)
        Me.calNext.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.calNext.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.calNext.Name = "calNext"
        Me.calNext.ScrollMonthOn = False
        Me.calNext.ScrollYearOn = False
        Me.calNext.ShowNextMonth = True
        Me.calNext.ShowPrevMonth = False
        Me.calNext.Size = New System.Drawing.Size(153, 152)
        Me.calNext.StartOnMonday = False
        Me.calNext.TabIndex = 7
        Me.calNext.TabStop = False
        Me.calNext.TodayColor = CType(255, Long)
        Me.calNext.TodayIsBold = True
        Me.calNext.TodayIsColored = True
        Me.calNext.Visible = False
        '
        'cmdShowCalNext2
        '
        Me.cmdShowCalNext2.ArrowDirection = QUAVABEX.rbButtonArrow.rbBtnArrowDirection.rbBtnArrowDirection_Down
        Me.cmdShowCalNext2.BorderIsRegular = False
        Me.cmdShowCalNext2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShowCalNext2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmdShowCalNext2.Location = New System.Drawing.Point(120, 208)
        Me.cmdShowCalNext2.MaxArrowWidth = 0
        Me.cmdShowCalNext2.Name = "cmdShowCalNext2"
        Me.cmdShowCalNext2.Size = New System.Drawing.Size(17, 21)
        Me.cmdShowCalNext2.TabIndex = 8
        Me.cmdShowCalNext2.Visible = False
        '
        'cmdShowCalNext1
        '
        Me.cmdShowCalNext1.Alignment = 0
        Me.cmdShowCalNext1.Caption = "Show Next Month"
        Me.cmdShowCalNext1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShowCalNext1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShowCalNext1.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdShowCalNext1.HighlightWidth = 0
        Me.cmdShowCalNext1.Location = New System.Drawing.Point(0, 208)
        Me.cmdShowCalNext1.Name = "cmdShowCalNext1"
        Me.cmdShowCalNext1.Size = New System.Drawing.Size(121, 21)
        Me.cmdShowCalNext1.TabIndex = 8
        Me.cmdShowCalNext1.Visible = False
        '
        'rbCalendarTrio
        '
        Me.Controls.Add(Me.picMiniCals)
        Me.Controls.Add(Me.cmdShowCalPrev2)
        Me.Controls.Add(Me.cmdShowCalPrev1)
        Me.Controls.Add(Me.calPrev)
        Me.Controls.Add(Me.calNext)
        Me.Controls.Add(Me.cmdShowCalNext2)
        Me.Controls.Add(Me.cmdShowCalNext1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "rbCalendarTrio"
        Me.Size = New System.Drawing.Size(559, 526)
        Me.picMiniCals.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents cboMonth As System.Windows.Forms.ComboBox
    Private WithEvents cboYear As System.Windows.Forms.ComboBox
    Private WithEvents cmdMoveToday As QUAVABEX.rbButtonThin
    Private WithEvents cmdMoveNextMonth As QUAVABEX.rbButtonArrow
    Private WithEvents cmdMoveNextWeek As QUAVABEX.rbButtonArrow
    Private WithEvents cmdMoveNextDay As QUAVABEX.rbButtonArrow
    Private WithEvents cmdMovePrevMonth As QUAVABEX.rbButtonArrow
    Private WithEvents calDate As QUAVABEX.rbCalendar4
    Private WithEvents cmdMovePrevWeek As QUAVABEX.rbButtonArrow
    Private WithEvents cmdMovePrevDay As QUAVABEX.rbButtonArrow
    Private WithEvents picMiniCals As System.Windows.Forms.Panel
    Private WithEvents cmdShowCalPrev2 As QUAVABEX.rbButtonArrow
    Private WithEvents cmdShowCalPrev1 As QUAVABEX.rbButtonThin
    Private WithEvents calPrev As QUAVABEX.rbCalendar4
    Private WithEvents calNext As QUAVABEX.rbCalendar4
    Private WithEvents cmdShowCalNext2 As QUAVABEX.rbButtonArrow
    Private WithEvents cmdShowCalNext1 As QUAVABEX.rbButtonThin
    Private ToolTip1 As System.Windows.Forms.ToolTip

End Class
End Namespace
