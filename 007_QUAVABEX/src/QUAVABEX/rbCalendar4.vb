' Draws a month calendar as a seven-by-six grid of day squares, with optional heading buttons for
' stepping months and picking a year from a list, and reports clicks, drops and date changes
' through events. Property setters repaint through RefreshMe into myPaint. myPaint lays out the
' heading, computes column and row edges into cl/cw and ct/ch, and fills msNumber and
' mlMonthAdjust with the text and month offset of each of the 42 squares before painting them.
' Mouse, drag-drop and position lookups map a point back to a square through GetSquare and reuse
' those arrays, so they follow the layout of the most recent paint. The per-day colour arrays are
' indexed by day of the focus month and are reset by ClearColors whenever FocusDate moves to
' another month, and nothing is painted or refreshed until the first Paint event.
Option Explicit On

Imports System.Runtime.InteropServices

Namespace QUAVABEX
Partial Public Class rbCalendar4
    Inherits rbControlBase

    ''' <summary>
    ''' InitializeComponent runs first so the child buttons and list exist before
    ''' UserControl_Initialize positions them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
        UserControl_Initialize()
    End Sub

    ''' <summary>
    ''' FocusDateChange is raised by the FocusDate setter before the repaint, and Change is raised
    ''' after it.
    ''' </summary>
    Public Event FocusDateChange()
    Public Event BorderStyleChange()

    Public Event Change(ByVal Sender As Object, ByVal e As System.EventArgs)
    Public Event Click(ByVal Sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' ColorsCleared is raised by ClearColors, including the automatic call from the FocusDate
    ''' setter, at which point dFocusDate still holds the old month.
    ''' </summary>
    Public Event ColorsCleared(ByVal Sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Carries the date of a clicked square that belongs to the previous month; the constructor
    ''' takes the Date ByRef but stores its value, so later changes to the caller's variable do not
    ''' reach the event.
    ''' </summary>
    <ProgId("ClickOnPrevMonthEventArgs_NET.ClickOnPrevMonthEventArgs")>
    Public NotInheritable Class ClickOnPrevMonthEventArgs
        Inherits System.EventArgs
        Public dDate As Date
        Public Sub New(ByRef dDate As Date)
            Me.dDate = dDate
        End Sub
    End Class
    <ProgId("ClickOnNextMonthEventArgs_NET.ClickOnNextMonthEventArgs")>
    Public NotInheritable Class ClickOnNextMonthEventArgs
        Inherits System.EventArgs
        Public dDate As Date
        Public Sub New(ByRef dDate As Date)
            Me.dDate = dDate
        End Sub
    End Class
    ''' <summary>
    ''' These are raised from MouseUp in place of changing FocusDate, so the host decides whether to
    ''' move to the adjacent month.
    ''' </summary>
    Public Event ClickOnPrevMonth(ByVal Sender As Object, ByVal e As ClickOnPrevMonthEventArgs)
    Public Event ClickOnNextMonth(ByVal Sender As Object, ByVal e As ClickOnNextMonthEventArgs)

    ''' <summary>
    ''' Raised on every drop; dDroppedOnDate is the date under the pointer when bIsDroppedOnDate is
    ''' True, otherwise the first of the focus month.
    ''' </summary>
    Public Event Dropped(ByVal Sender As Object, ByVal e As System.Windows.Forms.DragEventArgs, ByVal sDroppedData As String, ByVal bIsCopy As Boolean, ByVal bIsDroppedOnDate As Boolean, ByVal dDroppedOnDate As Date)
    ''' <summary>
    ''' Raised only by cmdClose; closing or hiding the control is left to the handler.
    ''' </summary>
    Public Event CloseMe(ByVal Sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Both flags stay False until the first Paint event, so myPaint and RefreshMe do nothing while
    ''' the control is still being set up.
    ''' </summary>
    Private mbOKtoPaint As Boolean
    Private mbOKtoRefresh As Boolean
    ''' <summary>
    ''' Set when lstYear loses focus and cleared by mTimer_JustLeft_lstYear one second later;
    ''' cmdDrop_Click checks it so the click that took focus away from the list only closes it
    ''' instead of reopening it.
    ''' </summary>
    Private mbJustLeft_lstYear As Boolean
    ''' <summary>
    ''' Font currently assigned to lstYear, kept so the previous one can be disposed when
    ''' cmdDrop_Click builds a new one.
    ''' </summary>
    Private mYearListFont As System.Drawing.Font
    Private mbShowPrevMonth As Boolean = False
    Private mbShowNextMonth As Boolean = False

    ''' <summary>
    ''' Bounds for FocusDate and for the range of the year list; the setters keep only the date
    ''' part.
    ''' </summary>
    Private dMinDate As New DateTime(1900, 1, 1)
    Private dMaxDate As New DateTime(2099, 12, 31)
    ''' <summary>
    ''' Starts with the time of day and is truncated to a date by UserControl_Initialize.
    ''' </summary>
    Private dFocusDate As DateTime = Now
    Private bTodayIsBold As Boolean = False
    Private mbTodayIsColored As Boolean = False
    ''' <summary>
    ''' Held as an OLE colour integer, the same form BackgroundColor and ForegroundColor use for
    ''' their defaults.
    ''' </summary>
    Private lTodayColor As Integer = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Red)

    Private bHideHeading As Boolean = False
    Private bHeadingIsBold As Boolean = False
    Private mbStartOnMonday As Boolean
    Private bFocusFrame As Boolean
    Private bCloseButtonOn As Boolean
    ''' <summary>
    ''' Copy of DaysInMonth taken while msNumber is filled in myPaint.
    ''' </summary>
    Private lDaysInMonth As Integer
    ''' <summary>
    ''' Square index under the pointer at MouseDown, or -1; MouseUp acts only when the release lands
    ''' on the same square.
    ''' </summary>
    Private lMouseDown As Integer
    Private bScrollMonthOn As Boolean
    Private bScrollYearOn As Boolean
    ''' <summary>
    ''' Any style other than rbCal2BorderOff insets the grid and heading by 5 pixels and makes
    ''' myPaint draw a two-pixel frame.
    ''' </summary>
    Private lBorderStyle As rbCalBorderStyles2
    Enum rbCalBorderStyles2
        rbCal2BorderOff
        rbCal2BorderRaised
        rbCal2BorderSunken
        rbCal2Border3DRaised
        rbCal2Border3DSunken
    End Enum

    ''' <summary>
    ''' Per-day arrays are indexed by day of the focus month, 1 to 31; the indexed properties never
    ''' touch element 0. Each colour array has a matching flag array, and only the flag decides
    ''' whether a stored colour is used, so ClearColors resets flags and leaves the colours in
    ''' place.
    ''' </summary>
    Private lDayColor(31) As Integer
    Private bIsDayColorSet(31) As Boolean
    Private lDayForeColor(31) As Integer
    Private bIsDayForeColorSet(31) As Boolean
    ''' <summary>
    ''' When False, BackgroundColor2 returns the primary colour, so every square is painted in one
    ''' piece.
    ''' </summary>
    Private bDayColor2On As Boolean
    Private lDayColor2(31) As Integer
    Private bIsDayColor2Set(31) As Boolean
    ''' <summary>
    ''' When True, days with a tag colour get a filled block in the bottom-right corner of their
    ''' square.
    ''' </summary>
    Private bDayTagColorOn As Boolean
    Private lDayTagColor(31) As Integer
    Private bIsDayTagColorSet(31) As Boolean


    ''' <summary>
    ''' Returns what mySetFontTo reports and repaints with a clear only when that call succeeded and
    ''' bDoRefresh is True; passing False lets several changes be followed by one refresh.
    ''' </summary>
    Public Function SetFont(ByVal iPointSize As Single, ByVal bIsBold As Boolean, Optional ByVal bDoRefresh As Boolean = True) As Boolean
        On Error Resume Next
        SetFont = mySetFontTo(iPointSize, bIsBold)
        If SetFont Then
            If bDoRefresh Then Call RefreshMe(True)
        End If
    End Function

    ''' <summary>
    ''' Showing previous-month days also moves the current month: myPaint may push it down one or
    ''' two rows so the leading squares are free for them.
    ''' </summary>
    Public Property ShowPrevMonth As Boolean
        Get
            ShowPrevMonth = mbShowPrevMonth
        End Get
        Set(ByVal value As Boolean)
            If mbShowPrevMonth <> value Then
                mbShowPrevMonth = value
                Call RefreshMe(True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Fills every square after the last day of the month with 1, 2, 3 and so on of the next month.
    ''' </summary>
    Public Property ShowNextMonth As Boolean
        Get
            ShowNextMonth = mbShowNextMonth
        End Get
        Set(ByVal value As Boolean)
            If mbShowNextMonth <> value Then
                mbShowNextMonth = value
                Call RefreshMe(True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Only the date part is kept. Changing MinDate or MaxDate does not re-clamp the current
    ''' FocusDate; the bounds apply on the next FocusDate assignment and when the year list is
    ''' built.
    ''' </summary>
    Public Property MinDate() As DateTime
        Get
            MinDate = dMinDate
        End Get
        Set(ByVal value As DateTime)
            dMinDate = value.Date
        End Set
    End Property
    Public Property MaxDate() As DateTime
        Get
            MaxDate = dMaxDate
        End Get
        Set(ByVal value As DateTime)
            On Error Resume Next
            dMaxDate = value.Date
        End Set
    End Property

    ''' <summary>
    ''' LastDate takes its day from DaysInMonth, so for a 30-day focus month it is the 30th.
    ''' </summary>
    Public ReadOnly Property FirstDate() As DateTime
        Get
            FirstDate = New DateTime(dFocusDate.Year, dFocusDate.Month, 1)
        End Get
    End Property
    Public ReadOnly Property LastDate() As DateTime
        Get
            LastDate = New DateTime(dFocusDate.Year, dFocusDate.Month, DaysInMonth)
        End Get
    End Property

    ''' <summary>
    ''' The incoming value is truncated to midnight and clamped to MinDate..MaxDate before
    ''' comparing, so assigning another time on the same day changes nothing and raises no events.
    ''' </summary>
    Public Property FocusDate() As DateTime
        Get
            FocusDate = dFocusDate
        End Get
        Set(ByVal value As DateTime)
            On Error Resume Next

            value = value.Date
            If value < dMinDate Then
                value = dMinDate
            ElseIf value > dMaxDate Then
                value = dMaxDate
            End If

            If dFocusDate <> value Then
                ' Moving to another month or year drops all per-day colours, because they are
                ' keyed by day number and would otherwise land on the same day of the new month.
                ' This runs before dFocusDate changes, so ColorsCleared handlers still see the old
                ' month.
                If dFocusDate.Month <> value.Month OrElse dFocusDate.Year <> value.Year Then
                    Call ClearColors()
                End If

                ' FocusDateChange handlers run before the repaint, so colours they set for the new
                ' month are shown by it; Change handlers run after the repaint.
                dFocusDate = value
                RaiseEvent FocusDateChange()
                Call RefreshMe(True)
                RaiseEvent Change(Me, Nothing)
            End If

        End Set
    End Property

    ''' <summary>
    ''' Each Boolean display option below repaints only when its value actually changes; this one
    ''' frames the square of the focus day.
    ''' </summary>
    Public Property FocusFrame() As Boolean
        Get
            FocusFrame = bFocusFrame
        End Get
        Set(ByVal value As Boolean)
            If bFocusFrame <> value Then
                bFocusFrame = value
                Call RefreshMe(True)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Showing the close button also makes the heading as tall as the month buttons, because
    ''' myPaint uses cmdMonthBack.Height whenever any heading button is on.
    ''' </summary>
    Public Property CloseButtonOn As Boolean
        Get
            CloseButtonOn = bCloseButtonOn
        End Get
        Set(value As Boolean)
            If bCloseButtonOn <> value Then
                bCloseButtonOn = value
                Call RefreshMe(True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bold applies only while the focus month contains today, and is not requested when the
    ''' control font is already bold.
    ''' </summary>
    Public Property TodayIsBold() As Boolean
        Get
            TodayIsBold = bTodayIsBold
        End Get
        Set(ByVal value As Boolean)
            If bTodayIsBold <> value Then
                bTodayIsBold = value
                Call RefreshMe(True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' When on, today's square gets a ring in TodayColor with its own day colour inset by two
    ''' pixels.
    ''' </summary>
    Public Property TodayIsColored() As Boolean
        Get
            TodayIsColored = mbTodayIsColored
        End Get
        Set(ByVal value As Boolean)
            If mbTodayIsColored <> value Then
                mbTodayIsColored = value
                Call RefreshMe(True)
            End If
        End Set
    End Property

    Public Property TodayColor() As Integer
        Get
            TodayColor = lTodayColor
        End Get
        Set(ByVal value As Integer)
            If lTodayColor <> value Then
                lTodayColor = value
                Call RefreshMe(True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' When hidden, the weekday row starts directly below the border and the buttons are not
    ''' repositioned, though their Visible flags are still set from ScrollMonthOn, ScrollYearOn and
    ''' CloseButtonOn at the end of each paint.
    ''' </summary>
    Public Property HideHeading() As Boolean
        Get
            Return bHideHeading
        End Get
        Set(ByVal value As Boolean)
            If bHideHeading <> value Then
                bHideHeading = value
                Call RefreshMe(True)
            End If
        End Set
    End Property

    Public Property HeadingIsBold As Boolean
        Get
            Return bHeadingIsBold
        End Get
        Set(value As Boolean)
            If bHeadingIsBold <> value Then
                bHeadingIsBold = value
                Call RefreshMe(True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Only the weekday letters and day numbers move by a column; the per-day colour properties are
    ''' unaffected because they are keyed by day, not by square.
    ''' </summary>
    Public Property StartOnMonday() As Boolean
        Get
            StartOnMonday = mbStartOnMonday
        End Get
        Set(ByVal value As Boolean)
            If mbStartOnMonday <> value Then
                mbStartOnMonday = value
                Call RefreshMe(True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Shows cmdMonthBack and cmdMonthNext at the left of the heading, and myPaint keeps the
    ''' centred title from starting over them.
    ''' </summary>
    Public Property ScrollMonthOn() As Boolean
        Get
            ScrollMonthOn = bScrollMonthOn
        End Get
        Set(ByVal value As Boolean)
            If bScrollMonthOn <> value Then
                bScrollMonthOn = value
                Call RefreshMe(True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Shows cmdDrop 4 pixels right of the title; its width plus 4 pixels is reserved at the right
    ''' when the title is centred.
    ''' </summary>
    Public Property ScrollYearOn() As Boolean
        Get
            ScrollYearOn = bScrollYearOn
        End Get
        Set(ByVal value As Boolean)
            If bScrollYearOn <> value Then
                bScrollYearOn = value
                Call RefreshMe(True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Raises BorderStyleChange before repainting; the style also changes the inset of the whole
    ''' layout.
    ''' </summary>
    Public Property BorderStyle() As rbCalBorderStyles2
        Get
            BorderStyle = lBorderStyle
        End Get
        Set(ByVal value As rbCalBorderStyles2)
            On Error Resume Next
            If lBorderStyle <> value Then
                lBorderStyle = value
                RaiseEvent BorderStyleChange()
                Call RefreshMe(True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Default property, so calendar(15) = colour sets the background of day 15. Index must be 1 to
    ''' DaysInMonth of the focus month: outside that the getter returns 0 and the setter does
    ''' nothing, so day 31 is ignored in a 30-day month. Setting a colour also sets its flag, which
    ''' is what BackgroundColor checks.
    ''' </summary>
    Default Public Property DayColor(ByVal Index As Integer) As Integer
        Get
            On Error Resume Next
            If Index > 0 AndAlso Index <= DaysInMonth Then
                DayColor = lDayColor(Index)
            Else
                DayColor = 0
            End If
        End Get
        Set(ByVal Value As Integer)
            On Error Resume Next
            If Index > 0 AndAlso Index <= DaysInMonth Then
                bIsDayColorSet(Index) = True
                lDayColor(Index) = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Lets a caller switch a stored colour off or back on without losing the value; writes outside
    ''' 1..DaysInMonth are ignored.
    ''' </summary>
    Public Property IsDayColorSet(ByVal Index As Integer) As Boolean
        Get
            On Error Resume Next
            If Index > 0 AndAlso Index <= DaysInMonth Then
                IsDayColorSet = bIsDayColorSet(Index)
            Else
                IsDayColorSet = False
            End If
        End Get
        Set(ByVal value As Boolean)
            On Error Resume Next
            If Index > 0 AndAlso Index <= DaysInMonth Then
                bIsDayColorSet(Index) = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Text colour for a day; myPaint uses it only for squares of the focus month, through
    ''' ForegroundColor.
    ''' </summary>
    Public Property DayForeColor(ByVal Index As Integer) As Integer
        Get
            On Error Resume Next
            If Index > 0 AndAlso Index <= DaysInMonth Then
                DayForeColor = lDayForeColor(Index)
            Else
                DayForeColor = 0
            End If
        End Get
        Set(ByVal Value As Integer)
            On Error Resume Next
            If Index > 0 AndAlso Index <= DaysInMonth Then
                bIsDayForeColorSet(Index) = True
                lDayForeColor(Index) = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same flag rule as IsDayColorSet, for the text colour.
    ''' </summary>
    Public Property IsDayForeColorSet(ByVal Index As Integer) As Boolean
        Get
            On Error Resume Next
            If Index > 0 AndAlso Index <= DaysInMonth Then
                IsDayForeColorSet = bIsDayForeColorSet(Index)
            Else
                IsDayForeColorSet = False
            End If
        End Get
        Set(ByVal value As Boolean)
            On Error Resume Next
            If Index > 0 AndAlso Index <= DaysInMonth Then
                bIsDayForeColorSet(Index) = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' When on, a day with a second colour set has its square split vertically, the primary colour
    ''' on the left half and DayColor2 on the right.
    ''' </summary>
    Public Property DayColor2On() As Boolean
        Get
            DayColor2On = bDayColor2On
        End Get
        Set(ByVal value As Boolean)
            If bDayColor2On <> value Then
                bDayColor2On = value
                Call RefreshMe(True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Setting a value marks it as set; the value is read only through BackgroundColor2 and only
    ''' while DayColor2On is True.
    ''' </summary>
    Public Property DayColor2(ByVal Index As Integer) As Integer
        Get
            On Error Resume Next
            If Index > 0 AndAlso Index <= DaysInMonth Then
                DayColor2 = lDayColor2(Index)
            Else
                DayColor2 = 0
            End If
        End Get
        Set(ByVal Value As Integer)
            On Error Resume Next
            If Index > 0 AndAlso Index <= DaysInMonth Then
                bIsDayColor2Set(Index) = True
                lDayColor2(Index) = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same flag rule as IsDayColorSet, for the second background colour.
    ''' </summary>
    Public Property IsDayColor2Set(ByVal Index As Integer) As Boolean
        Get
            On Error Resume Next
            If Index > 0 AndAlso Index <= DaysInMonth Then
                IsDayColor2Set = bIsDayColor2Set(Index)
            Else
                IsDayColor2Set = False
            End If
        End Get
        Set(ByVal value As Boolean)
            On Error Resume Next
            If Index > 0 AndAlso Index <= DaysInMonth Then
                bIsDayColor2Set(Index) = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Switches drawing of tag blocks; the stored tag colours and flags are kept either way.
    ''' </summary>
    Public Property DayTagColorOn() As Boolean
        Get
            DayTagColorOn = bDayTagColorOn
        End Get
        Set(ByVal value As Boolean)
            If bDayTagColorOn <> value Then
                bDayTagColorOn = value
                Call RefreshMe(True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' The tag block is drawn only when DayTagColorOn is True and the flag for the day is set, and
    ''' only on focus-month squares.
    ''' </summary>
    Public Property DayTagColor(ByVal Index As Integer) As Integer
        Get
            On Error Resume Next
            If Index > 0 AndAlso Index <= DaysInMonth Then
                DayTagColor = lDayTagColor(Index)
            Else
                DayTagColor = 0
            End If
        End Get
        Set(ByVal Value As Integer)
            On Error Resume Next
            If Index > 0 AndAlso Index <= DaysInMonth Then
                bIsDayTagColorSet(Index) = True
                lDayTagColor(Index) = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same flag rule as IsDayColorSet, for tag colours.
    ''' </summary>
    Public Property IsDayTagColorSet(ByVal Index As Integer) As Boolean
        Get
            On Error Resume Next
            If Index > 0 AndAlso Index <= DaysInMonth Then
                IsDayTagColorSet = bIsDayTagColorSet(Index)
            Else
                IsDayTagColorSet = False
            End If
        End Get
        Set(ByVal value As Boolean)
            On Error Resume Next
            If Index > 0 AndAlso Index <= DaysInMonth Then
                bIsDayTagColorSet(Index) = value
            End If
        End Set
    End Property

    Public ReadOnly Property FocusYear() As Integer
        Get
            FocusYear = dFocusDate.Year
        End Get
    End Property

    Public ReadOnly Property FocusMonth() As Integer
        Get
            FocusMonth = dFocusDate.Month
        End Get
    End Property

    Public ReadOnly Property FocusDay() As Integer
        Get
            FocusDay = dFocusDate.Day
        End Get
    End Property

    ''' <summary>
    ''' Weekday with Sunday as 1 and Saturday as 7, independent of StartOnMonday.
    ''' </summary>
    Public ReadOnly Property FocusWeekday() As Integer
        Get
            FocusWeekday = Weekday(dFocusDate, vbSunday)
        End Get
    End Property

    ''' <summary>
    ''' Recomputed from dFocusDate on each read; the per-day properties use it for range checks, so
    ''' their valid range follows the focus month.
    ''' </summary>
    Public ReadOnly Property DaysInMonth() As Integer
        Get
            On Error Resume Next
            DaysInMonth = myDaysInMonth(dFocusDate)
        End Get
    End Property
    ''' <summary>
    ''' Built from the first of the focus month before stepping one month; myPaint uses the result
    ''' to number previous-month squares, e.g. 31 when the previous month has 31 days.
    ''' </summary>
    Public ReadOnly Property DaysInPrevMonth() As Integer
        Get
            On Error Resume Next
            DaysInPrevMonth = myDaysInMonth(New Date(dFocusDate.Year, dFocusDate.Month, 1).AddMonths(-1))
        End Get
    End Property
    Public ReadOnly Property DaysInNextMonth() As Integer
        Get
            On Error Resume Next
            DaysInNextMonth = myDaysInMonth(New Date(dFocusDate.Year, dFocusDate.Month, 1).AddMonths(1))
        End Get
    End Property

    ''' <summary>
    ''' Resets only the four flag arrays, slots 0 to 31, and raises ColorsCleared; it does not
    ''' repaint, so cleared colours stay on screen until the next refresh.
    ''' </summary>
    Public Sub ClearColors()
        On Error Resume Next
        Dim i As Integer
        For i = 0 To 31
            bIsDayColorSet(i) = False
            bIsDayForeColorSet(i) = False
            bIsDayColor2Set(i) = False
            bIsDayTagColorSet(i) = False
        Next
        RaiseEvent ColorsCleared(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Works on year and month only, so any day of the month gives the same count.
    ''' </summary>
    Private Function myDaysInMonth(ByVal dDate As Date) As Integer
        On Error Resume Next
        myDaysInMonth = Date.DaysInMonth(dDate.Year, dDate.Month)
    End Function

    ''' <summary>
    ''' Always clears before painting, and like RefreshMe it does nothing until the first Paint.
    ''' </summary>
    Public Overrides Sub Refresh()
        On Error Resume Next
        Call RefreshMe(True)
    End Sub
    ''' <summary>
    ''' bClearFirst decides whether ClearGraphics runs before myPaint.
    ''' </summary>
    Public Sub RefreshMe(ByVal bClearFirst As Boolean)
        On Error Resume Next
        If mbOKtoRefresh Then
            If bClearFirst Then Call ClearGraphics()
            Call myPaint()
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        On Error Resume Next
        RaiseEvent CloseMe(Me, e)
    End Sub
    ''' <summary>
    ''' Toggles the year list: a visible list, or one that lost focus within the last second, is
    ''' hidden; otherwise the list is rebuilt and opened.
    ''' </summary>
    Private Sub cmdDrop_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles cmdDrop.Click
        On Error Resume Next
        Dim iY As Integer
        Dim iMin As Integer
        Dim iMax As Integer
        Dim iRow1 As Integer
        Dim iRow2 As Integer
        Dim iTop As Integer

        With lstYear
            If .Visible OrElse mbJustLeft_lstYear Then
                .Visible = False
            Else
                ' Rebuilt on every opening, so it follows the current MinDate and MaxDate; bounds
                ' in years Y1 and Y2 give Y2 - Y1 + 1 items.
                .Items.Clear()
                iMin = dMinDate.Year
                iMax = dMaxDate.Year
                For iY = iMin To iMax
                    .Items.Add(iY.ToString)
                Next

                If .Items.Count > 0 Then

                    Dim mStrSize As SizeF
                    Dim iW As Integer

                    ' A new font at the control's point size replaces the list font, and the old
                    ' one is disposed only after the list holds the new one.
                    Dim oldYearFont As System.Drawing.Font = mYearListFont
                    mYearListFont = New System.Drawing.Font(.Font.FontFamily, Me.Font.SizeInPoints, .Font.Style, System.Drawing.GraphicsUnit.Point)
                    .Font = mYearListFont
                    If oldYearFont IsNot Nothing Then oldYearFont.Dispose()
                    Using myGraphics As Graphics = .CreateGraphics()
                        myGraphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
                        Dim myFormat As StringFormat = New StringFormat(StringFormat.GenericTypographic)
                        ' Width of a four-digit year plus 8 pixels; the column width only ever
                        ' grows.
                        mStrSize = myGraphics.MeasureString("2000", .Font, 0, myFormat)
                        iW = CInt(mStrSize.Width) + 8
                        If iW > .ColumnWidth Then
                            .ColumnWidth = iW
                        End If
                    End Using

                    ' The index is the focus year's offset from MinDate's year. Setting
                    ' SelectedIndex raises SelectedIndexChanged, whose handler hides the list, so
                    ' the list is made visible only afterwards.
                    .SelectedIndex = (dFocusDate.Year - iMin)


                    ' The list goes below whichever of cmdDrop and cmdMonthBack reaches lower and
                    ' fills the rest of the client area.
                    iRow1 = cmdDrop.Top + cmdDrop.Height
                    iRow2 = cmdMonthBack.Top + cmdMonthBack.Height
                    iTop = If(iRow1 > iRow2, iRow1, iRow2)

                    Call .SetBounds(0, iTop, Me.ClientRectangle.Width, Me.ClientRectangle.Height - iTop)
                    .Visible = True
                    .Focus()
                End If

            End If
        End With
    End Sub
    ''' <summary>
    ''' Goes through the FocusDate setter, so the new month is clamped to MinDate..MaxDate, clears
    ''' colours and raises events. AddMonths keeps the day where it exists and otherwise uses the
    ''' last day, so the 31st steps back to the 30th of a 30-day month.
    ''' </summary>
    Private Sub cmdMonthBack_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles cmdMonthBack.Click
        On Error Resume Next
        Dim dDate As DateTime
        dDate = dFocusDate.Date.AddMonths(-1)
        FocusDate = dDate
    End Sub
    Private Sub cmdMonthNext_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles cmdMonthNext.Click
        On Error Resume Next
        Dim dDate As DateTime
        dDate = dFocusDate.Date.AddMonths(1)
        FocusDate = dDate
    End Sub
    ''' <summary>
    ''' Keeps month and day of the focus date and takes the year from the selected text.
    ''' </summary>
    Private Sub lstYear_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstYear.SelectedIndexChanged
        On Error Resume Next
        Dim iM As Integer
        Dim iD As Integer
        iM = dFocusDate.Month
        iD = dFocusDate.Day

        'Problem for Feb 29 choices:
        If (iM = 2) AndAlso (iD = 29) Then
            ' Day 29 of February becomes 28 for every year choice, leap or not, so New Date is
            ' never given a day the target year lacks.
            iD = 28
        End If

        FocusDate = New Date(CInt(Val(lstYear.Text)), iM, iD)
        lstYear.Visible = False
    End Sub

    ''' <summary>
    ''' One-shot timer that ends the one-second window opened by lstYear_Leave.
    ''' </summary>
    Private WithEvents mTimer_JustLeft_lstYear As Timer
    Private Sub mTimer_JustLeft_lstYear_Tick(sender As Object, e As EventArgs) Handles mTimer_JustLeft_lstYear.Tick
        mTimer_JustLeft_lstYear.Enabled = False
        mbJustLeft_lstYear = False
    End Sub
    Private Sub lstYear_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstYear.Leave
        On Error Resume Next
        mbJustLeft_lstYear = True
        ' Disabling before re-enabling restarts the interval, so the window counts from the latest
        ' Leave.
        If mTimer_JustLeft_lstYear Is Nothing Then mTimer_JustLeft_lstYear = New Timer()
        mTimer_JustLeft_lstYear.Enabled = False
        mTimer_JustLeft_lstYear.Interval = 1000
        mTimer_JustLeft_lstYear.Enabled = True
        lstYear.Visible = False
    End Sub

    ''' <summary>
    ''' Called once from the constructor; places the month buttons side by side at the top-left, and
    ''' myPaint later moves them inside the border.
    ''' </summary>
    Private Sub UserControl_Initialize()
        On Error Resume Next
        dFocusDate = Now.Date
        cmdMonthBack.Top = 0
        cmdMonthBack.Left = 0
        cmdMonthNext.Top = 0
        cmdMonthNext.Left = cmdMonthBack.Width
    End Sub

    ''' <summary>
    ''' Remembers the pressed square for MouseUp.
    ''' </summary>
    Private Sub rbCalendar4_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Dim X As Integer = eventArgs.X
        Dim Y As Integer = eventArgs.Y

        lMouseDown = GetSquare(X, Y)
    End Sub
    ''' <summary>
    ''' A click counts only if press and release hit the same square in 0..41 whose text gives a
    ''' positive day. A focus-month square sets FocusDate, which raises FocusDateChange and Change,
    ''' and then raises Click; previous- and next-month squares leave FocusDate alone and only
    ''' report their date.
    ''' </summary>
    Private Sub rbCalendar4_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        Dim X As Integer = eventArgs.X
        Dim Y As Integer = eventArgs.Y

        Dim i As Integer
        Dim lDay As Integer
        Dim dDate As DateTime
        Dim dDate2 As DateTime
        i = GetSquare(X, Y)
        If (lMouseDown = i) AndAlso (i >= 0 AndAlso i <= 41) Then
            lDay = Val(msNumber(i))
            If lDay > 0 Then
                If mlMonthAdjust(i) = 0 Then
                    dDate2 = New Date(dFocusDate.Year, dFocusDate.Month, 1)
                    FocusDate = dDate2.AddDays(lDay - 1)
                    RaiseEvent Click(Me, eventArgs)

                ElseIf mlMonthAdjust(i) = -1 Then
                    ' Example: square text 30 in a previous-month square gives the first of the
                    ' previous month plus 29 days, its 30th.
                    dDate2 = New Date(dFocusDate.Year, dFocusDate.Month, 1)
                    dDate2 = dDate2.AddMonths(-1)
                    dDate = dDate2.AddDays(lDay - 1)
                    RaiseEvent ClickOnPrevMonth(Me, New ClickOnPrevMonthEventArgs(dDate))

                ElseIf mlMonthAdjust(i) = 1 Then
                    dDate2 = New Date(dFocusDate.Year, dFocusDate.Month, 1)
                    ' Days are added within the focus month first and the month is added
                    ' afterwards; for text 3 this gives the 3rd of the focus month, then the 3rd
                    ' of the next month.
                    dDate2 = dDate2.AddDays(lDay - 1)
                    dDate = dDate2.AddMonths(1)
                    RaiseEvent ClickOnNextMonth(Me, New ClickOnNextMonthEventArgs(dDate))
                End If
            End If
        End If
    End Sub

    Private Sub rbCalendar4_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        e.Effect = myDragDropEffect(e.AllowedEffect)
    End Sub
    Private Sub rbCalendar4_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragOver
        e.Effect = myDragDropEffect(e.AllowedEffect)
    End Sub
    ''' <summary>
    ''' Returns Copy only when Control is held and Copy is allowed; otherwise Move if allowed, else
    ''' None, so Control with Copy not allowed still yields Move.
    ''' </summary>
    Private Function myDragDropEffect(ByVal AllowedEffect As DragDropEffects) As DragDropEffects
        On Error Resume Next

        'NOTES: This returns the best effect given what the UC will do with the drop. If for example the control 
        '       can accept the dropped item without removing the item from the source; then: 
        '       If the Control key is down; then it returns DragDropEffects.Copy
        '       Otherwise it returns DragDropEffects.Move

        If ((System.Windows.Forms.Control.ModifierKeys And Keys.Control) <> 0) AndAlso (AllowedEffect And DragDropEffects.Copy) <> 0 Then
            myDragDropEffect = DragDropEffects.Copy
        ElseIf (AllowedEffect And DragDropEffects.Move) <> 0 Then
            myDragDropEffect = DragDropEffects.Move
        Else
            myDragDropEffect = DragDropEffects.None
        End If
    End Function
    ''' <summary>
    ''' Finds the square under the drop point and raises Dropped with the text data and whether the
    ''' drop hit a focus-month day.
    ''' </summary>
    Private Sub rbCalendar4_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        On Error Resume Next

        Dim X As Integer
        Dim Y As Integer

        Dim i As Integer
        Dim lDay As Integer

        Dim sDroppedData As String = ""
        Dim bIsCopy As Boolean
        Dim bIsDroppedOnDate As Boolean = False
        Dim dDroppedOnDate As Date
        Dim ptScreen As System.Drawing.Point

        X = e.X
        Y = e.Y

        'Convert X and Y to Client coordinates
        ptScreen = Me.PointToScreen(New System.Drawing.Point(0, 0))
        ' DragEventArgs gives screen coordinates, so the control's screen origin is subtracted;
        ' e.g. origin (300, 200) and drop at (350, 260) give client point (50, 60).
        X = X - ptScreen.X
        Y = Y - ptScreen.Y

        ' e.Effect holds the effect last chosen by myDragDropEffect during DragOver.
        bIsCopy = (e.Effect = DragDropEffects.Copy)
        i = GetSquare(X, Y)
        If i >= 0 Then
            lDay = Val(msNumber(i))
            ' Only focus-month squares count as a date hit; blank, previous- and next-month
            ' squares count as a drop on the month.
            If lDay > 0 AndAlso mlMonthAdjust(i) = 0 Then
                With dFocusDate
                    dDroppedOnDate = New Date(dFocusDate.Year, dFocusDate.Month, 1)
                    dDroppedOnDate = dDroppedOnDate.AddDays(lDay - 1)
                    bIsDroppedOnDate = True
                End With
            End If
        End If

        If (Not bIsDroppedOnDate) Then
            dDroppedOnDate = New Date(dFocusDate.Year, dFocusDate.Month, 1)
        End If
        ' Only the "Text" data format is read.
        sDroppedData = CStr(e.Data.GetData("Text"))

        ' The sender of the drag event is passed on as Sender, rather than Me.
        RaiseEvent Dropped(sender, e, sDroppedData, bIsCopy, bIsDroppedOnDate, dDroppedOnDate)
    End Sub

    ''' <summary>
    ''' Layout from the latest myPaint: cl holds 8 column edges with cl(7) the right edge of the
    ''' grid and cw the 7 column widths; ct holds 7 row edges with ct(6) the bottom, and ch the 6
    ''' row heights.
    ''' </summary>
    Private cw(7) As Integer '= Column Width
    Private cl(7) As Integer '= Column Left
    Private ch(6) As Integer '= Line Height
    Private ct(6) As Integer '= Line Top
    ''' <summary>
    ''' Display text of the 42 squares in rows of seven, left to right and top to bottom; an empty
    ''' string marks a blank square.
    ''' </summary>
    Private msNumber(41) As String 'These are strings that holding values of days.

    ''' <summary>
    ''' Returns column + 7 × row for a point inside the grid, or -1 outside it. The edges cl(7) and
    ''' ct(6) pass the bounds check but match no column or row, so they also give -1. Example with
    ''' column edges 0, 14, 28, 42 and rows starting at 40 with heights of 20: point (30, 65) is
    ''' column 2, row 1, square 9. Before the first paint all edges are 0, so every point gives -1.
    ''' </summary>
    Private Function GetSquare(ByVal X As Integer, ByVal Y As Integer) As Integer
        'Returns an integer corresponding to the square number
        On Error Resume Next
        Dim i As Integer
        Dim iX As Integer
        Dim iY As Integer

        GetSquare = -1
        If X >= cl(0) AndAlso X <= cl(7) AndAlso Y >= ct(0) AndAlso Y <= ct(6) Then
            For iX = 0 To 6
                If X < cl(iX + 1) Then
                    For iY = 0 To 5
                        If Y < ct(iY + 1) Then
                            'Make sure square is filled:
                            'In the worst case, if we can't get the date right; then
                            'we will return -1 (meaning no date)
                            GetSquare = iX + iY * 7
                            Exit Function
                        End If
                    Next iY
                    Exit For
                End If
            Next iX
        End If
    End Function

    ''' <summary>
    ''' Month offset of each square relative to the focus month; DateAtPosition passes it straight
    ''' to AddMonths.
    ''' </summary>
    Private mlMonthAdjust(41) As Integer 'This is either -1,0 or +1
    ''' <summary>
    ''' The first Paint event enables painting and refreshing for the rest of the control's life,
    ''' then paints.
    ''' </summary>
    Private Sub rbCalendar4_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        On Error Resume Next
        mbOKtoPaint = True
        mbOKtoRefresh = True
        Call myPaint()
    End Sub
    ''' <summary>
    ''' Paints in a fixed order: border, heading and its buttons, weekday letters, grid lines,
    ''' square backgrounds and tags, day numbers, focus frame, and finally button visibility. The
    ''' layout arrays, msNumber and mlMonthAdjust are rebuilt on every call, and the mouse and drag
    ''' handlers read them afterwards.
    ''' </summary>
    Private Sub myPaint()
        On Error Resume Next
        If mbOKtoPaint = False Then Exit Sub

        Dim sTitle As String = ""

        'Keep this pattern and add the items you want:
        Dim i As Integer
        Dim iHeadingHeight As Integer
        Dim mStrSize As Integer
        Dim mHead As Integer
        Dim mLeft As Integer
        Dim mTop As Integer
        Dim iWidth As Integer
        Dim iHeight As Integer
        Dim mWidth As Integer
        Dim mHeight As Integer
        Dim iRight As Integer
        Dim iBottom As Integer
        Dim lColor As Integer
        Dim lColor2 As Integer
        Dim mHalf As Integer
        Dim lDay As Integer
        Dim iX As Integer
        Dim iY As Integer
        Dim iX2 As Integer
        Dim iY2 As Integer

        Dim bDoTodayColor As Boolean
        Dim lTodayDay As Integer
        Dim dToday As DateTime
        dToday = Now
        ' Today is marked only while the focus month is the current month; otherwise lTodayDay
        ' stays 0 and no square matches it.
        If dFocusDate.Year = dToday.Year AndAlso dFocusDate.Month = dToday.Month Then
            bDoTodayColor = True
            lTodayDay = dToday.Day
        End If

        Dim lBorderLeft As Integer
        Dim lBorderTop As Integer

        'Chnge this line to add space between lines
        Dim lBetweenVSpace As Integer = 2


        '********** Process for Centered Column Headings **********
        Call StringSize("May", mStrSize, mHead)

        'This will add a boarder to controls:
        lBorderLeft = 0
        lBorderTop = 0
        ' The 5-pixel inset applies to every style except rbCal2BorderOff, and iX and iY start at
        ' it.
        If lBorderStyle <> rbCalBorderStyles2.rbCal2BorderOff Then
            lBorderLeft = 5
            lBorderTop = 5
        End If
        iX = lBorderLeft
        iY = lBorderTop

        If lBorderStyle <> rbCalBorderStyles2.rbCal2BorderOff Then
            Dim lTopLeftColor As Color
            Dim lTopLeftColorOut As Color
            Dim lBottomRightColor As Color
            Dim lBottomRightColorOut As Color

            ' Each style picks colours for an outer one-pixel rectangle, lTopLeftColor on top and
            ' left and lTopLeftColorOut on bottom and right, and for an inner one a pixel further
            ' in; rbCal2Border3DSunken is handled by Case Else.
            Select Case lBorderStyle
                Case rbCalBorderStyles2.rbCal2BorderRaised
                    lTopLeftColor = Drawing.SystemColors.WindowFrame
                    lTopLeftColorOut = Drawing.SystemColors.WindowFrame
                    lBottomRightColor = Drawing.SystemColors.ControlLightLight
                    lBottomRightColorOut = Drawing.SystemColors.ControlDark

                Case rbCalBorderStyles2.rbCal2BorderSunken
                    lTopLeftColor = Drawing.SystemColors.WindowFrame
                    lTopLeftColorOut = Drawing.SystemColors.WindowFrame
                    lBottomRightColor = Drawing.SystemColors.ControlDark
                    lBottomRightColorOut = Drawing.SystemColors.ControlLightLight

                Case rbCalBorderStyles2.rbCal2Border3DRaised
                    lTopLeftColor = Drawing.SystemColors.ControlLightLight
                    lTopLeftColorOut = Drawing.SystemColors.ControlDark
                    lBottomRightColor = Drawing.SystemColors.ControlLightLight
                    lBottomRightColorOut = Drawing.SystemColors.ControlDark

                Case Else
                    lTopLeftColor = Drawing.SystemColors.ControlDark
                    lTopLeftColorOut = Drawing.SystemColors.ControlLightLight
                    lBottomRightColor = Drawing.SystemColors.ControlDark
                    lBottomRightColorOut = Drawing.SystemColors.ControlLightLight
            End Select

            ' Right and bottom lines sit at Width - 1 and Height - 1 so they stay inside the
            ' client area.
            iRight = Me.ClientRectangle.Width - 1
            iBottom = Me.ClientRectangle.Height - 1
            DrawLine(0, 0, iRight, 0, lTopLeftColor)
            DrawLine(0, 0, 0, iBottom, lTopLeftColor)

            DrawLine(0, iBottom, iRight, iBottom, lTopLeftColorOut)
            DrawLine(iRight, 0, iRight, iBottom + 1, lTopLeftColorOut)

            DrawLine(1, 1, iRight - 1, 1, lBottomRightColor)
            DrawLine(1, 1, 1, iBottom - 1, lBottomRightColor)

            DrawLine(1, iBottom - 1, iRight - 1, iBottom - 1, lBottomRightColorOut)
            DrawLine(iRight - 1, 1, iRight - 1, iBottom, lBottomRightColorOut)

        End If

        ' With the heading hidden, the weekday row starts right at the border inset.
        If bHideHeading Then
            iHeadingHeight = lBorderTop
        Else
            Dim bIsBold As Boolean
            ' Bold is requested only when the font is not already bold.
            bIsBold = ((bHeadingIsBold) AndAlso (Not Me.Font.Bold))
            sTitle = dFocusDate.ToString("MMMM yyyy")
            Call StringSizeFont(sTitle, mStrSize, iHeadingHeight, Me.Font.SizeInPoints, bIsBold)

            Dim lHeadingTop As Integer
            lHeadingTop = 0
            If lBorderStyle <> rbCalBorderStyles2.rbCal2BorderOff Then
                lHeadingTop = 2
            End If

            cmdMonthBack.Top = lHeadingTop
            cmdMonthNext.Top = lHeadingTop
            cmdDrop.Top = lHeadingTop
            cmdClose.Top = lHeadingTop

            Dim iBoundOut1 As Integer = lBorderLeft
            ' iBoundOut1 and iBoundOut2 are the lowest and highest allowed left edges of the
            ' title, so it neither starts over the month buttons nor ends past the border inset,
            ' or past cmdDrop when ScrollYearOn is set.
            Dim iBoundOut2 As Integer = Me.ClientRectangle.Width - mStrSize - iX
            Dim lBoundOutY As Integer = lHeadingTop

            If bScrollMonthOn Then
                cmdMonthBack.Left = lBorderLeft
                cmdMonthNext.Left = lBorderLeft + cmdMonthBack.Width

                iBoundOut1 += cmdMonthBack.Width + cmdMonthNext.Width
            End If

            If bScrollYearOn Then
                iBoundOut2 -= cmdDrop.Width + 4
            End If

            If bCloseButtonOn Then
                cmdClose.Left = Me.ClientRectangle.Width - cmdClose.Width - iX
            End If

            ' Centred left edge, then clamped to the two limits. Example: width 200, title 80
            ' wide, border on, month buttons and cmdDrop 20 wide each: centre 60, limits 45 and
            ' 200 - 80 - 5 - 24 = 91, so 60 stays.
            Dim iBoundIn As Integer = ((Me.ClientRectangle.Width - mStrSize) \ 2)

            If iBoundIn < iBoundOut1 Then
                iBoundIn = iBoundOut1
            ElseIf iBoundIn > iBoundOut2 Then
                iBoundIn = iBoundOut2
            End If

            ' cmdDrop follows the final title position, 4 pixels to its right.
            If bScrollYearOn Then
                cmdDrop.Left = iBoundIn + mStrSize + 4
            End If


            Call PrintStringFont(sTitle, iBoundIn, lBoundOutY, Me.Font.SizeInPoints, bIsBold)

            ' The heading takes the button height whenever any heading button is shown, otherwise
            ' the text height measured from "May"; lBetweenVSpace adds 2 pixels in both cases.
            If bScrollMonthOn OrElse bScrollYearOn OrElse bCloseButtonOn Then
                iHeadingHeight = lBorderTop + cmdMonthBack.Height + lBetweenVSpace
            Else
                iHeadingHeight = lBorderTop + mHead + lBetweenVSpace
            End If
        End If

        iY = iHeadingHeight

        ' iWidth is the client width less 1 and the inset on both sides. Each column gets the
        ' remaining width divided by the remaining columns, so the remainder goes to the last
        ' columns and cl(7) ends exactly at cl(0) + iWidth. With cl(0) = 0 and iWidth = 100 the
        ' widths are 14, 14, 14, 14, 14, 15, 15 and the edges 0, 14, 28, 42, 56, 70, 85, 100.
        i = lBorderLeft
        iWidth = Me.ClientRectangle.Width - 1 - lBorderLeft - iX
        cl(0) = i
        cw(0) = iWidth \ 7
        For i = 1 To 7
            cl(i) = cl(i - 1) + cw(i - 1)
            If i < 7 Then
                cw(i) = (cl(0) + iWidth - cl(i)) \ (7 - i)
            End If
        Next

        Dim msDayOfWeek(6) As String
        ' With StartOnMonday, names 2 to 7 fill the first six columns and WeekdayName(1) the last;
        ' only the first letter of each name is shown.
        If mbStartOnMonday Then
            For i = 0 To 5
                msDayOfWeek(i) = WeekdayName(i + 2).Substring(0, 1)
            Next
            msDayOfWeek(6) = WeekdayName(1).Substring(0, 1)
        Else
            For i = 0 To 6
                msDayOfWeek(i) = WeekdayName(i + 1).Substring(0, 1)
            Next
        End If

        'Print the days of the weeks:
        For i = 0 To 6
            ' Each letter is centred in its column on the weekday row.
            Call StringSize(msDayOfWeek(i), mWidth, iHeight)
            mLeft = cl(i) + ((cw(i) - mWidth) \ 2)
            mTop = iY
            Call PrintString(msDayOfWeek(i), mLeft, mTop)
        Next

        ' The day grid starts below the weekday row, measured by the "May" text height plus the
        ' spacing.
        iY += (mHead + lBetweenVSpace)

        ' Six rows share the remaining height the same way the columns share the width, so ct(6)
        ' ends exactly at ct(0) + iHeight.
        mTop = iY
        iHeight = Me.ClientRectangle.Height - 1 - iY - lBorderTop
        ct(0) = mTop
        ch(0) = iHeight \ 6
        For i = 1 To 6
            ct(i) = ct(i - 1) + ch(i - 1)
            If i < 6 Then
                ch(i) = (ct(0) + iHeight - ct(i)) \ (6 - i)
            End If
        Next

        Dim lBorderColor As Integer
        ' Colour used for the grid lines and the focus frame.
        lBorderColor = Val("&H0606060&")

        ' Eight vertical and seven horizontal lines outline the 7 × 6 squares.
        For i = 0 To 7
            DrawLine(cl(i), ct(0), cl(i), ct(6), lBorderColor, True)
        Next
        For i = 0 To 6
            DrawLine(cl(0), ct(i), cl(7), ct(i), lBorderColor, True)
        Next

        lDaysInMonth = DaysInMonth
        Dim iM As Integer
        Dim iY2000 As Integer
        iM = dFocusDate.Month
        iY2000 = dFocusDate.Year
        Dim mMon As Integer
        ' Square of day 1 in a Sunday-first row, 0 for Sunday through 6 for Saturday. Squares
        ' before it and after the last day get empty strings; a 30-day month starting on Wednesday
        ' has mMon 3 and days 1 to 30 in squares 3 to 32.
        mMon = Weekday(New Date(iY2000, iM, 1), vbSunday) - 1

        For i = 0 To mMon - 1
            msNumber(i) = ""
        Next
        For i = mMon To 41
            If (i - mMon) >= lDaysInMonth Then
                msNumber(i) = ""
            Else
                msNumber(i) = (i - mMon + 1).ToString
            End If
        Next

        If mbStartOnMonday Then
            ' For a Monday-first row every number moves one square left, except when day 1 is
            ' already in square 0, where that would push it off the grid; then everything moves
            ' right 6 so day 1 lands in square 6, the last column.
            If msNumber(0).Length = 0 Then
                'Move everything left one space:
                For i = 0 To 40
                    msNumber(i) = msNumber(i + 1)
                Next
                msNumber(41) = ""
            Else
                'Move everything right 6 spaces:
                For i = 41 To 6 Step -1
                    msNumber(i) = msNumber(i - 6)
                Next
                For i = 0 To 5
                    msNumber(i) = ""
                Next
            End If
        End If

        If mbShowPrevMonth Then
            'If this Flag is on; then we need to position previous month into the current month:
            If msNumber(0).Length > 0 Then
                For i = 41 To 7 Step -1
                    msNumber(i) = msNumber(i - 7)
                Next
                For i = 0 To 6
                    msNumber(i) = ""
                Next
            End If
        End If

        'Special cases dealing with months at the end of a month
        If mbShowPrevMonth AndAlso (Not mbShowNextMonth) Then
            ' When only previous-month days are shown and square 35, the start of the sixth row,
            ' is blank, the month fits in five rows; it moves down another row so the spare row
            ' sits at the top and is filled with previous-month days rather than left empty at the
            ' bottom.
            If msNumber(35).Length = 0 Then
                For i = 41 To 7 Step -1
                    msNumber(i) = msNumber(i - 7)
                Next
                For i = 0 To 6
                    msNumber(i) = ""
                Next
            End If
        End If


        ' Offsets are reset before the fills below mark previous- and next-month squares.
        For i = 0 To 41
            mlMonthAdjust(i) = 0 ' This is either -1,0 or +1
        Next
        If mbShowPrevMonth Then
            ' Counts the leading blanks, turns the count into the index of the last one, and
            ' numbers them so that square holds the final day of the previous month. Example: 3
            ' blanks and a 30-day previous month give lPrevCount 2, lDayStart 28, and squares 0 to
            ' 2 show 28, 29 and 30.
            Dim lPrevCount As Integer
            lPrevCount = 0
            For i = 0 To 41
                If msNumber(i).Length = 0 Then
                    lPrevCount += 1
                Else
                    Exit For
                End If
            Next i
            lPrevCount -= 1
            Dim lDayStart As Integer
            lDayStart = DaysInPrevMonth - lPrevCount
            For i = 0 To lPrevCount
                msNumber(i) = CStr(lDayStart + i)
                mlMonthAdjust(i) = -1
            Next
        End If
        If mbShowNextMonth Then
            ' lBegin is the square after the last filled one; when square 41 is filled it is 42
            ' and no square is numbered. From lBegin on, squares count up from 1 as next-month
            ' days.
            Dim lBegin As Integer
            lBegin = 42
            For i = 41 To 0 Step -1
                If msNumber(i).Length > 0 Then
                    lBegin = i + 1
                    Exit For
                End If
            Next
            For i = lBegin To 41
                msNumber(i) = CStr(i - lBegin + 1)
                mlMonthAdjust(i) = 1
            Next
        End If

        Dim bIsTodayColored As Boolean = False

        ' First pass paints backgrounds; each fill starts 1 pixel right of and below the grid
        ' lines of its square.
        For i = 0 To 41
            iX = i Mod 7
            iY = i \ 7

            iX2 = cl(iX) + 1
            iY2 = ct(iY) + 1

            iRight = cl(iX) + cw(iX) - 1
            iBottom = ct(iY) + ch(iY) - 1

            If msNumber(i).Length > 0 Then
                lDay = Val(msNumber(i))
                ' Today's square is filled with TodayColor, and the day's own colour, or its two
                ' halves, is drawn 2 pixels inside, leaving a 2-pixel ring of TodayColor.
                If (bDoTodayColor AndAlso mbTodayIsColored AndAlso (lDay = lTodayDay) AndAlso (mlMonthAdjust(i) = 0)) Then
                    bIsTodayColored = True

                    lColor = lTodayColor
                    DrawRectFilled(iX2, iY2, iRight, iBottom, lColor, True)

                    lColor = BackgroundColor(lDay)
                    lColor2 = BackgroundColor2(lDay)
                    If lColor = lColor2 Then
                        DrawRectFilled(iX2 + 2, iY2 + 2, iRight - 2, iBottom - 2, lColor, True)
                    Else
                        ' mHalf is the horizontal midpoint of the square; iX2 = 15 and iRight = 27
                        ' give 21, so the left half ends at 21 and the right half starts at 22.
                        mHalf = (iX2 + iRight) \ 2
                        DrawRectFilled(iX2 + 2, iY2 + 2, mHalf, iBottom - 2, lColor, True)

                        DrawRectFilled(mHalf + 1, iY2 + 2, iRight - 2, iBottom - 2, lColor2, True)
                    End If

                Else
                    ' Previous- and next-month squares ignore per-day colours and use the
                    ' control's BackColor, converted with ToArgb.
                    If (mlMonthAdjust(i) = 0) Then
                        lColor = BackgroundColor(lDay)
                        lColor2 = BackgroundColor2(lDay)
                    Else
                        lColor = Me.BackColor.ToArgb()
                        lColor2 = lColor
                    End If
                    If lColor = lColor2 Then
                        DrawRectFilled(iX2, iY2, iRight, iBottom, lColor, True)
                    Else
                        mHalf = (iX2 + iRight) \ 2
                        DrawRectFilled(iX2, iY2, mHalf, iBottom, lColor, True)

                        DrawRectFilled(mHalf + 1, iY2, iRight, iBottom, lColor2, True)
                    End If
                End If
            Else
                ' Blank squares are filled with BackColor passed as a Color.
                DrawRectFilled(iX2, iY2, iRight, iBottom, Me.BackColor)
            End If

            If bDayTagColorOn Then
                If bIsDayTagColorSet(lDay) AndAlso msNumber(i).Length > 0 AndAlso mlMonthAdjust(i) = 0 Then
                    lColor = lDayTagColor(lDay)
                    ' The tag block starts three quarters of the way across and down; iX2 = 1 and
                    ' iRight = 41 give (1 + 41 + 41 + 41) \ 4 = 31, so it covers the right
                    ' quarter.
                    mHalf = (iX2 + iRight + iRight + iRight) \ 4
                    Dim mH As Integer
                    mH = (iY2 + iBottom + iBottom + iBottom) \ 4
                    DrawRectFilled(mHalf, mH, iRight, iBottom, lColor, True)
                End If
            End If

        Next


        'This bIsTodayBold is complicated to handle True, False OR system default setting:
        '   Also, we don't want to bother if it is already set to ssFontBold
        Dim bIsTodayBold2 As Boolean
        ' bDoTodayColor limits the bold day to views of the current month.
        bIsTodayBold2 = ((bDoTodayColor) And (bTodayIsBold) And (Not Me.Font.Bold))

        ' Second pass draws numbers over the backgrounds, each centred in its square plus 1 pixel
        ' for the grid line. Focus-month numbers use ForegroundColor and bold for today; the
        ' others are drawn with PrintString without a colour.
        For i = 0 To 41
            iX = i Mod 7
            iY = i \ 7
            If msNumber(i).Length > 0 Then
                Dim iDay As Integer
                iDay = Val(msNumber(i))
                Dim bIsBold As Boolean
                bIsBold = False
                If bIsTodayBold2 Then
                    If (iDay = lTodayDay) AndAlso (mlMonthAdjust(i) = 0) Then bIsBold = True
                End If
                StringSizeFont(msNumber(i), mStrSize, mHead, Me.Font.SizeInPoints, bIsBold)

                If mlMonthAdjust(i) = 0 Then
                    PrintStringFontColor(msNumber(i), cl(iX) + (((cw(iX) - mStrSize) \ 2) + 1), ct(iY) + (((ch(iY) - mHead) \ 2) + 1), Me.Font.SizeInPoints, bIsBold, ForegroundColor(iDay), True)
                Else
                    PrintString(msNumber(i), cl(iX) + (((cw(iX) - mStrSize) \ 2) + 1), ct(iY) + (((ch(iY) - mHead) \ 2) + 1))
                End If
            End If
        Next

        ' The frame goes around the square holding the focus day within the focus month, in the
        ' grid colour. When that square also holds the coloured today ring, each side rectangle
        ' reaches one pixel less into the square so the TodayColor ring stays visible.
        If bFocusFrame Then
            Dim lFocusDay As Integer
            lFocusDay = dFocusDate.Day
            lColor = lBorderColor
            For i = 0 To 41
                iX = i Mod 7
                iY = i \ 7
                lDay = Val(msNumber(i))
                If (lFocusDay = lDay) AndAlso (mlMonthAdjust(i) = 0) Then
                    mLeft = cl(iX)
                    mTop = ct(iY)
                    mWidth = cl(iX) + cw(iX)
                    mHeight = ct(iY) + ch(iY)
                    If (lFocusDay = lTodayDay) AndAlso bIsTodayColored Then
                        DrawRectFilled(mLeft - 1, mTop - 1, mLeft, mHeight + 1, lColor, True)
                        DrawRectFilled(mLeft - 1, mTop - 1, mWidth + 1, mTop, lColor, True)
                        DrawRectFilled(mLeft - 1, mHeight, mWidth + 1, mHeight + 1, lColor, True)
                        DrawRectFilled(mWidth, mTop - 1, mWidth + 1, mHeight + 1, lColor, True)
                    Else
                        DrawRectFilled(mLeft - 1, mTop - 1, mLeft + 1, mHeight + 1, lColor, True)
                        DrawRectFilled(mLeft - 1, mTop - 1, mWidth + 1, mTop + 1, lColor, True)
                        DrawRectFilled(mLeft - 1, mHeight - 1, mWidth + 1, mHeight + 1, lColor, True)
                        DrawRectFilled(mWidth - 1, mTop - 1, mWidth + 1, mHeight + 1, lColor, True)
                    End If
                    Exit For
                End If
            Next
        End If

        ' Button visibility is set on every paint, after the layout, whether or not the heading is
        ' shown.
        cmdDrop.Visible = bScrollYearOn
        cmdMonthBack.Visible = bScrollMonthOn
        cmdMonthNext.Visible = bScrollMonthOn
        cmdClose.Visible = bCloseButtonOn

    End Sub
    ''' <summary>
    ''' Defaults to white as an OLE colour; a day colour applies only for 1..DaysInMonth with its
    ''' flag set.
    ''' </summary>
    Private Function BackgroundColor(ByVal lDay As Integer) As Integer
        On Error Resume Next
        BackgroundColor = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White)
        If lDay > 0 AndAlso lDay <= DaysInMonth Then
            If bIsDayColorSet(lDay) Then
                BackgroundColor = lDayColor(lDay)
            End If
        End If
    End Function
    ''' <summary>
    ''' Defaults to black as an OLE colour, under the same range and flag rule.
    ''' </summary>
    Private Function ForegroundColor(ByVal lDay As Integer) As Integer
        On Error Resume Next
        ForegroundColor = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Black)
        If lDay > 0 AndAlso lDay <= DaysInMonth Then
            If bIsDayForeColorSet(lDay) Then
                ForegroundColor = lDayForeColor(lDay)
            End If
        End If
    End Function
    ''' <summary>
    ''' Falls back to BackgroundColor, so when DayColor2On is off or the day has no second colour
    ''' the halves match and myPaint fills the square in one piece.
    ''' </summary>
    Private Function BackgroundColor2(ByVal lDay As Integer) As Integer
        On Error Resume Next
        BackgroundColor2 = BackgroundColor(lDay)
        If lDay > 0 AndAlso lDay <= DaysInMonth AndAlso bDayColor2On Then
            If bIsDayColor2Set(lDay) Then
                BackgroundColor2 = lDayColor2(lDay)
            End If
        End If
    End Function
    ''' <summary>
    ''' Day number under a client point, or -1 for blank squares, previous- and next-month squares
    ''' and points outside the grid, using the layout of the last paint.
    ''' </summary>
    Public Function DayAtPosition(ByVal X As Integer, ByVal Y As Integer) As Integer
        On Error Resume Next
        DayAtPosition = -1
        Dim i As Integer
        i = GetSquare(X, Y)
        If i >= 0 Then
            If msNumber(i).Length > 0 AndAlso mlMonthAdjust(i) = 0 Then
                DayAtPosition = Val(msNumber(i))
            End If
        End If
    End Function
    ''' <summary>
    ''' Date under a client point, including previous- and next-month squares through mlMonthAdjust;
    ''' MinDate minus one day is returned when no date is there. Example: square text 3 with offset
    ''' +1 gives the first of the next month plus 2 days, its 3rd.
    ''' </summary>
    Public Function DateAtPosition(ByVal X As Integer, ByVal Y As Integer) As Date
        On Error Resume Next
        DateAtPosition = MinDate.AddDays(-1)

        Dim lDay As Integer
        Dim d2 As Date
        Dim i As Integer

        i = GetSquare(X, Y)
        If i >= 0 Then
            lDay = Val(msNumber(i))
            If lDay > 0 Then
                d2 = New Date(dFocusDate.Year, dFocusDate.Month, 1)
                d2 = d2.AddMonths(mlMonthAdjust(i))

                DateAtPosition = d2.AddDays(lDay - 1)
            End If
        End If
    End Function
End Class
End Namespace
