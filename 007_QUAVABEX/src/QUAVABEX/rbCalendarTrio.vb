' Keeps three stacked month calendars (calPrev, calDate, calNext) showing consecutive months,
' along with year and month combo boxes and move buttons, all tied to one focus date held in
' mdFocusDate. Every route that changes the date ends in mySetFocusDate: the public setters and
' Move methods, clicks on the inner calendars, the combos and the buttons. mySetFocusDate picks
' which calendar holds the date, moves the other two to the neighbouring months, syncs the combos
' and the Show captions, and raises the change events. ShowMiniCals lays out the stack and swaps
' each hidden outer calendar for its Show buttons. mySuspend and myResume wrap nested updates so
' only the outermost caller suspends and resumes layout, and refreshing stays disabled until the
' Paint handler first sets mbOKtoRefresh.
Namespace QUAVABEX
Partial Friend Class rbCalendarTrio
    Inherits System.Windows.Forms.UserControl

#Region "Events"
    'events
    Public Event FocusDateChange()
    ''' <summary>
    ''' Raised together with FocusDateChange only when mySetFocusDate stores a date that differs
    ''' from the current mdFocusDate.
    ''' </summary>
    Public Event FocusDateChanged(ByVal Sender As Object, ByVal e As EventArgs)
    Public Event ColorsCleared(ByVal Sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Raised by mySetFocusDate whenever the calendars were moved to new months (bScrollOnly
    ''' False), even if the focus date itself ended up unchanged.
    ''' </summary>
    Public Event Scrolled(ByVal Sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Raised by myShowCal1 and myShowCal3 after the layout is redone but before the focus date is
    ''' applied again.
    ''' </summary>
    Public Event ShowCalChanged(ByVal Sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Raised before the focus moves to today, so handlers still see the old FocusDate.
    ''' </summary>
    Public Event TodayClicked(ByVal Sender As Object, ByVal e As EventArgs)   'copy of cmdToday's click event
    ''' <summary>
    ''' Relayed unchanged from whichever inner calendar received the drop, so Sender is that inner
    ''' calendar and not this control.
    ''' </summary>
    Public Event Dropped(ByVal Sender As Object, _
                         ByVal e As System.Windows.Forms.DragEventArgs, _
                         ByVal sDroppedData As String, _
                         ByVal bIsCopy As Boolean, _
                         ByVal bIsDroppedOnDate As Boolean, _
                         ByVal dDroppedOnDate As Date)
#End Region

#Region "Variables"
    'local variable(s) to hold property value(s)
    'component variables
    Private mbOKtoRefresh As Boolean
    
    'internal usage
    Private mlMinYear As Integer = 1900
    ''' <summary>
    ''' Inclusive year bounds. InitDateRange replaces a zero with these defaults and widens the
    ''' range so the current year is always inside it.
    ''' </summary>
    Private mlMaxYear As Integer = 2099
    ''' <summary>
    ''' The authoritative focus date. Each assignment shown stores a date with no time part, and it
    ''' may sit in any of the three calendars, not only calDate.
    ''' </summary>
    Private mdFocusDate As DateTime
    Private mbStartOnMonday As Boolean = False
    ''' <summary>
    ''' When a flag is False its calendar is hidden, mySetFocusDate never gives it the focus, and
    ''' calDate shows that neighbour month itself through ShowPrevMonth or ShowNextMonth.
    ''' </summary>
    Private mbShowCal1 As Boolean = True
    Private mbShowCal3 As Boolean = True

    'user interface hooks
    Private mlRandomTag As Integer = CInt(10000 * Rnd())
#End Region

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Runs after InitializeComponent because it reads and positions the child calendars,
        ' combos and buttons created there.
        UserControl_Initialize()
    End Sub

#Region "Properties"

    ''' <summary>
    ''' A value from Rnd scaled to the range 0 to 10000. UserControl_Initialize draws it again,
    ''' replacing the field initializer's value.
    ''' </summary>
    Public ReadOnly Property RandomTag() As Integer
        Get
            RandomTag = mlRandomTag
        End Get
    End Property

    Public Property MinYear() As Integer
        Get
            MinYear = mlMinYear
        End Get
        Set(ByVal Value As Integer)
            ' Errors raised inside InitDateRange are swallowed, so the new year is stored even if
            ' the rebuild fails partway.
            On Error Resume Next

            If mlMinYear <> Value Then
                mlMinYear = Value

                ' InitDateRange also resets all three calendars and mdFocusDate to today without
                ' raising FocusDateChanged, so changing a bound moves the focus.
                InitDateRange()
            End If
        End Set
    End Property

    Public ReadOnly Property MinDate() As Date
        Get
            ' MinDate and MaxDate span 1 January of MinYear to 31 December of MaxYear.
            ' SetFocusDate and DateAtPosition clamp or check against this span.
            MinDate = New Date(mlMinYear, 1, 1)
        End Get
    End Property

    Public Property MaxYear() As Integer
        Get
            MaxYear = mlMaxYear
        End Get
        Set(ByVal Value As Integer)
            On Error Resume Next

            If mlMaxYear <> Value Then
                mlMaxYear = Value

                InitDateRange()
            End If
        End Set
    End Property

    Public ReadOnly Property MaxDate() As Date
        Get
            MaxDate = New Date(mlMaxYear, 12, 31)
        End Get
    End Property

    Public ReadOnly Property FirstDate() As Date
        Get
            ' Read from the outer calendars even while they are hidden, so the span can include
            ' months that are not on screen.
            FirstDate = calPrev.FirstDate
        End Get
    End Property

    Public ReadOnly Property LastDate() As Date
        Get
            LastDate = calNext.LastDate
        End Get
    End Property

    Public Property FocusDate() As Date
        Get
            FocusDate = mdFocusDate
        End Get
        Set(ByVal Value As Date)
            On Error Resume Next

            ' Goes through SetFocusDate, so the value loses its time part and is clamped to the
            ' year range; the calendar that holds it is chosen by mySetFocusDate.
            SetFocusDate(Value, False)
        End Set
    End Property

    Public Property StartOnMonday() As Boolean
        Get
            StartOnMonday = mbStartOnMonday
        End Get
        Set(ByVal Value As Boolean)
            On Error Resume Next

            If mbStartOnMonday <> Value Then
                mbStartOnMonday = Value

                ' ShowMiniCals, called from RefreshMe, is what passes the flag on to each inner
                ' calendar. Nothing happens until the first paint sets mbOKtoRefresh.
                RefreshMe(True)
            End If
        End Set
    End Property

    Public ReadOnly Property FocusYear() As Integer
        Get
            ' FocusYear, FocusMonth and FocusDay come from mdFocusDate, not from calDate, so they
            ' can name a month shown by an outer calendar.
            FocusYear = mdFocusDate.Year
        End Get
    End Property

    Public ReadOnly Property FocusMonth() As Integer
        Get
            FocusMonth = mdFocusDate.Month
        End Get
    End Property

    Public ReadOnly Property FocusDay() As Integer
        Get
            FocusDay = mdFocusDate.Day
        End Get
    End Property

    Public ReadOnly Property FocusWeekday() As Integer
        Get
            ' Weekday uses its default first day, so Sunday is 1 whatever StartOnMonday says.
            FocusWeekday = Weekday(mdFocusDate)
        End Get
    End Property

    Public ReadOnly Property DaysInMonth() As Integer
        Get
            DaysInMonth = myDaysInMonth(mdFocusDate)
        End Get
    End Property

    Public ReadOnly Property DaysInMonth1() As Integer
        Get
            ' DaysInMonth1, 2 and 3 measure the month each calendar is showing, which is not
            ' always the focus month.
            DaysInMonth1 = myDaysInMonth(calPrev.FocusDate)
        End Get
    End Property

    Public ReadOnly Property DaysInMonth2() As Integer
        Get
            DaysInMonth2 = myDaysInMonth(calDate.FocusDate)
        End Get
    End Property

    Public ReadOnly Property DaysInMonth3() As Integer
        Get
            DaysInMonth3 = myDaysInMonth(calNext.FocusDate)
        End Get
    End Property

    Public Property ShowCal1() As Boolean
        Get
            ShowCal1 = mbShowCal1
        End Get
        Set(ByVal Value As Boolean)
            If mbShowCal1 <> Value Then
                ' myShowCal1 stores the flag, redoes the layout, raises ShowCalChanged and applies
                ' the current focus date again.
                myShowCal1(Value)
            End If
        End Set
    End Property

    Public Property ShowCal3() As Boolean
        Get
            ShowCal3 = mbShowCal3
        End Get
        Set(ByVal Value As Boolean)
            If mbShowCal3 <> Value Then
                myShowCal3(Value)
            End If
        End Set
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Returns True if the font changed. A point size of 4 or less means keep the current size, so
    ''' only the bold setting can change; SetFont(3, True) on a regular 8pt font gives a bold 8pt
    ''' font and returns True.
    ''' </summary>
    Public Function SetFont(ByVal iPointSize As Single, ByVal bBold As Boolean, Optional ByVal bDoRefresh As Boolean = True) As Boolean
        On Error Resume Next

        'changes the size and boldness of the font
        Dim bDoUpdate As Boolean = False

        If iPointSize > 4 Then
            If Me.Font.Size <> iPointSize Then bDoUpdate = True
        End If
        If Me.Font.Bold <> bBold Then bDoUpdate = True

        If bDoUpdate = True Then
            ' Put the current size back here, because the substitution has to happen before the
            ' new Font is built.
            If iPointSize <= 4 Then iPointSize = Me.Font.Size
            If bBold = True Then
                Me.Font = New System.Drawing.Font(Me.Font.FontFamily, iPointSize, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            Else
                Me.Font = New System.Drawing.Font(Me.Font.FontFamily, iPointSize, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            End If
        End If

        ' Refreshing happens only when something changed; passing bDoRefresh False lets a caller
        ' batch several changes before one RefreshMe.
        If bDoUpdate = True And bDoRefresh = True Then
            RefreshMe(True)
        End If


        SetFont = bDoUpdate 'return True if we changed anything
    End Function


    ''' <summary>
    ''' Public entry that strips the time and clamps the year. With MinYear 1900, a date in 1850
    ''' becomes 1 January 1900. bForceToMiddleCal makes calDate hold the date even if an outer
    ''' calendar shows its month.
    ''' </summary>
    Public Sub SetFocusDate(ByVal dNewFocusDate As Date, ByVal bForceToMiddleCal As Boolean)
        dNewFocusDate = dNewFocusDate.Date

        If dNewFocusDate.Year < mlMinYear Then
            dNewFocusDate = New Date(mlMinYear, 1, 1)
        End If
        If dNewFocusDate.Year > mlMaxYear Then
            dNewFocusDate = New Date(mlMaxYear, 12, 31)
        End If
        mySetFocusDate(dNewFocusDate, bForceToMiddleCal)
    End Sub

    ''' <summary>
    ''' Applies to each calendar whose shown month matches the date. A slot is chosen per day:
    ''' DayColor if unset or already lDayColor, else DayColor2 if unset or already lDayColor2, else
    ''' DayTagColor. With DayColor red, a call with blue, green and yellow sets DayColor2 to green.
    ''' </summary>
    Public Sub SetDayColor(ByVal dDate As Date, _
                           ByVal lDayColor As Integer, _
                           ByVal lDayColor2 As Integer, _
                           ByVal lDayTagColor As Integer)
        Dim lYear As Integer
        Dim lMonth As Integer
        Dim lDay As Integer

        On Error Resume Next

        lYear = dDate.Year : lMonth = dDate.Month : lDay = dDate.Day

        With calPrev
            If lYear = .FocusYear Then
                If lMonth = .FocusMonth Then
                    If (.IsDayColorSet(lDay) = False) OrElse (.DayColor(lDay) = lDayColor) Then
                        .DayColor(lDay) = lDayColor
                    ElseIf (.IsDayColor2Set(lDay) = False) OrElse (.DayColor2(lDay) = lDayColor2) Then
                        .DayColor2(lDay) = lDayColor2
                    Else
                        .DayTagColor(lDay) = lDayTagColor
                    End If
                End If
            End If
        End With

        ' The middle calendar uses the same slot rules as calPrev.
        With calDate
            If lYear = .FocusYear Then
                If lMonth = .FocusMonth Then
                    If (.IsDayColorSet(lDay) = False) OrElse (.DayColor(lDay) = lDayColor) Then
                        .DayColor(lDay) = lDayColor
                    ElseIf (.IsDayColor2Set(lDay) = False) OrElse (.DayColor2(lDay) = lDayColor2) Then
                        .DayColor2(lDay) = lDayColor2
                    Else
                        .DayTagColor(lDay) = lDayTagColor
                    End If
                End If
            End If
        End With

        ' The next-month calendar uses the same slot rules again.
        With calNext
            If lYear = .FocusYear Then
                If lMonth = .FocusMonth Then
                    If (.IsDayColorSet(lDay) = False) OrElse (.DayColor(lDay) = lDayColor) Then
                        .DayColor(lDay) = lDayColor
                    ElseIf (.IsDayColor2Set(lDay) = False) OrElse (.DayColor2(lDay) = lDayColor2) Then
                        .DayColor2(lDay) = lDayColor2
                    Else
                        .DayTagColor(lDay) = lDayTagColor
                    End If
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Clears hidden outer calendars as well, then announces it with ColorsCleared.
    ''' </summary>
    Public Sub ClearColors()
        'clear all colors
        On Error Resume Next

        calPrev.ClearColors()
        calDate.ClearColors()
        calNext.ClearColors()

        RaiseEvent ColorsCleared(Me, Nothing)
    End Sub

    Private Function myDaysInMonth(ByVal dDate As Date) As Integer
        On Error Resume Next

        ' A date built from the same Year and Month always exists, so this never fails for a valid
        ' Date.
        myDaysInMonth = System.DateTime.DaysInMonth(dDate.Year, dDate.Month)
    End Function

    'overriding and overloading methods
    Public Overrides Sub Refresh()
        On Error Resume Next

        ' Routed through RefreshMe, so calls made before the first paint do nothing.
        RefreshMe(True)
    End Sub

    ''' <summary>
    ''' True while an outer call holds layout suspended. Nested calls, such as RefreshMe calling
    ''' ShowMiniCals or mySetFocusDate, get False from mySuspend and leave resuming to the outermost
    ''' caller.
    ''' </summary>
    Private mbSuspended As Boolean
    ''' <summary>
    ''' The flag is set and read here. myResume acts on the caller's token and clears the flag
    ''' when it resumes.
    ''' </summary>
    Private Function mySuspend() As Boolean
        'returns TRUE if we actually suspended now
        If mbSuspended = False Then
            mbSuspended = True

            ' The parent and all three calendars are suspended, so the moves and resizes in
            ' ShowMiniCals are laid out once at resume time.
            Me.SuspendLayout()

            calDate.SuspendLayout()
            calNext.SuspendLayout()
            calPrev.SuspendLayout()

            mySuspend = True
        End If
    End Function

    ''' <summary>
    ''' Acts only on the token returned by the matching mySuspend, so a nested call cannot resume
    ''' while its caller is still working. The children resume before the parent.
    ''' </summary>
    Private Sub myResume(ByVal bResume As Boolean)
        If bResume = True Then
            calDate.ResumeLayout(True)
            calNext.ResumeLayout(True)
            calPrev.ResumeLayout(True)

            Me.ResumeLayout(True)

            mbSuspended = False
        End If
    End Sub

    ''' <summary>
    ''' Does nothing until the first paint. It lays out first and then redraws calDate and only the
    ''' outer calendars that are visible.
    ''' </summary>
    Public Sub RefreshMe(ByVal bClearFirst As Boolean)
        On Error Resume Next

        If mbOKtoRefresh = True Then
            'don't refresh before you've had a chance to repaint
            Dim bResume As Boolean = mySuspend()

            ' Runs first so font, StartOnMonday and the Show flags reach the inner calendars
            ' before they redraw.
            ShowMiniCals()

            calDate.RefreshMe(bClearFirst)
            If mbShowCal1 = True Then calPrev.RefreshMe(bClearFirst)
            If mbShowCal3 = True Then calNext.RefreshMe(bClearFirst)

            myResume(bResume)
        End If
    End Sub

    Private Sub calDate_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles calDate.Click
        On Error Resume Next

        ' The inner calendar has already moved its own FocusDate, so mySetFocusDate finds the
        ' month match (case 2) and treats it as a scroll-only change.
        mySetFocusDate(calDate.FocusDate, False)
    End Sub
    Private Sub calDate_ClickOnPrevMonth(ByVal Sender As Object, ByVal e As rbCalendar4.ClickOnPrevMonthEventArgs) Handles calDate.ClickOnPrevMonth
        On Error Resume Next

        ' calDate offers previous-month clicks only while calPrev is hidden, so mySetFocusDate
        ' forces case 2 and raises Scrolled.
        mySetFocusDate(e.dDate, False)
    End Sub
    Private Sub calDate_ClickOnNextMonth(ByVal Sender As Object, ByVal e As rbCalendar4.ClickOnNextMonthEventArgs) Handles calDate.ClickOnNextMonth
        On Error Resume Next

        mySetFocusDate(e.dDate, False)
    End Sub

    Private Sub calPrev_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles calPrev.Click
        On Error Resume Next

        mySetFocusDate(calPrev.FocusDate, False)
    End Sub
    Private Sub calPrev_ClickOnPrevMonth(ByVal Sender As Object, ByVal e As rbCalendar4.ClickOnPrevMonthEventArgs) Handles calPrev.ClickOnPrevMonth
        On Error Resume Next

        ' The clicked date falls one month before calPrev, which selects case 1. If calPrev shows
        ' March and February is clicked, the three calendars become February, March and April.
        mySetFocusDate(e.dDate, False)
    End Sub

    Private Sub calNext_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles calNext.Click
        On Error Resume Next

        mySetFocusDate(calNext.FocusDate, False)
    End Sub
    Private Sub calNext_ClickOnNextMonth(ByVal Sender As Object, ByVal e As rbCalendar4.ClickOnNextMonthEventArgs) Handles calNext.ClickOnNextMonth
        On Error Resume Next

        ' Mirrors calPrev: one month after calNext selects case 3 and shifts all three calendars
        ' forward a month.
        mySetFocusDate(e.dDate, False)
    End Sub

    Private Sub calPrev_Dropped(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs, ByVal sDroppedData As String, ByVal bIsCopy As Boolean, ByVal bIsDroppedOnDate As Boolean, ByVal dDroppedOnDate As Date) Handles calPrev.Dropped
        'raise the event
        RaiseEvent Dropped(sender, e, sDroppedData, bIsCopy, bIsDroppedOnDate, dDroppedOnDate)
    End Sub

    Private Sub calNext_Dropped(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs, ByVal sDroppedData As String, ByVal bIsCopy As Boolean, ByVal bIsDroppedOnDate As Boolean, ByVal dDroppedOnDate As Date) Handles calNext.Dropped
        'raise the event
        RaiseEvent Dropped(sender, e, sDroppedData, bIsCopy, bIsDroppedOnDate, dDroppedOnDate)
    End Sub

    Private Sub calDate_Dropped(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs, ByVal sDroppedData As String, ByVal bIsCopy As Boolean, ByVal bIsDroppedOnDate As Boolean, ByVal dDroppedOnDate As Date) Handles calDate.Dropped
        'raise the event
        RaiseEvent Dropped(sender, e, sDroppedData, bIsCopy, bIsDroppedOnDate, dDroppedOnDate)
    End Sub

    Private Sub UserControl_Initialize()
        On Error Resume Next

        ' Draws a new tag each time the control is built.
        mlRandomTag = CInt(10000 * Rnd())

        ' Set before InitDateRange, which sets mdFocusDate to today again at its end.
        mdFocusDate = Now.Date
        InitDateRange()

        ' Runs even though mbOKtoRefresh is still False, so the first layout is in place before
        ' the first paint.
        ShowMiniCals()
    End Sub

    Private Sub rbCalendarTrio_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        On Error Resume Next

        ' Never cleared again, so RefreshMe and resize-driven layout stay on from the first paint
        ' onward.
        mbOKtoRefresh = True
    End Sub

    Private Sub rbCalendarTrio_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        ' Resizes before the first paint are ignored; the layout from UserControl_Initialize
        ' stands until then.
        If mbOKtoRefresh = True Then ShowMiniCals()
    End Sub

    ''' <summary>
    ''' Stacks the controls top to bottom from iTop = 0: calPrev or its Show buttons, then
    ''' picMiniCals, then calNext or its buttons. With calPrev 150 high, picMiniCals 200 and calNext
    ''' 150, picMiniCals sits at 156, calNext at 364, and the control becomes 514 high and
    ''' calDate.Width wide.
    ''' </summary>
    Private Sub ShowMiniCals()
        On Error Resume Next

        Dim iTop As Integer
        Dim lWidth As Integer


        Dim bResume As Boolean = mySuspend()

        'force font to match user control's font
        calDate.SetFont(Me.Font.Size, Me.Font.Bold, True)
        ' calDate is updated here every time; the outer calendars get the same settings only when
        ' shown.
        calDate.StartOnMonday = mbStartOnMonday

        'position the two controls
        calPrev.SetBounds(picMiniCals.Left, iTop, picMiniCals.Width, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)

        'position the show button
        lWidth = picMiniCals.Width - cmdShowCalPrev2.Width
        ' The two Show buttons share one row the width of picMiniCals. cmdShowCalPrev2 keeps its
        ' own width at the right and cmdShowCalPrev1 fills the rest.
        cmdShowCalPrev1.SetBounds(picMiniCals.Left, iTop, lWidth, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)
        cmdShowCalPrev2.SetBounds(picMiniCals.Left + lWidth, iTop, cmdShowCalPrev2.Width, cmdShowCalPrev1.Height)

        'determine whether or not we show or hide the mini calendar
        If mbShowCal1 = True Then
            cmdShowCalPrev1.Visible = False
            cmdShowCalPrev2.Visible = False
            With calPrev
                .SetFont(Me.Font.Size, Me.Font.Bold, True)
                .StartOnMonday = mbStartOnMonday
                .Visible = True
            End With

            ' With calPrev visible, calDate no longer shows the previous-month strip; when hidden,
            ' calDate shows it instead and its ClickOnPrevMonth becomes reachable.
            calDate.ShowPrevMonth = False


            'calculate the top of pic1.  Note we leave a margin of 6 (6px)
            iTop = iTop + calPrev.Height + 6
        Else
            cmdShowCalPrev1.Visible = True
            cmdShowCalPrev2.Visible = True
            calPrev.Visible = False

            calDate.ShowPrevMonth = True


            iTop = iTop + cmdShowCalPrev1.Height + 6
        End If

        ' The 6px gap after calPrev or its buttons, and the 8px gap after picMiniCals, are the
        ' only spacing in the stack.
        picMiniCals.Top = iTop

        iTop = iTop + picMiniCals.Height + 8
        picMiniCals.Visible = True
        ' Placed behind its sibling controls in the z-order.
        picMiniCals.SendToBack()

        'position the NEXT month calendar
        calNext.SetBounds(picMiniCals.Left, iTop, picMiniCals.Width, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)

        'position the show button
        lWidth = picMiniCals.Width - cmdShowCalNext2.Width
        cmdShowCalNext1.SetBounds(picMiniCals.Left, iTop, lWidth, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)
        cmdShowCalNext2.SetBounds(picMiniCals.Left + lWidth, iTop, cmdShowCalNext2.Width, cmdShowCalPrev1.Height)

        'determine whether or not we show or hide the mini calendar
        If mbShowCal3 = True Then
            cmdShowCalNext1.Visible = False
            cmdShowCalNext2.Visible = False
            With calNext
                .SetFont(Me.Font.Size, Me.Font.Bold, True)
                .StartOnMonday = mbStartOnMonday
                .Visible = True
            End With

            calDate.ShowNextMonth = False

            'calculate the total height
            iTop = iTop + calNext.Height
        Else
            cmdShowCalNext1.Visible = True
            cmdShowCalNext2.Visible = True
            calNext.Visible = False

            calDate.ShowNextMonth = True

            iTop = iTop + cmdShowCalNext1.Height
        End If

        'set the top-level control's size
        Me.SetBounds(0, 0, calDate.Width, iTop, BoundsSpecified.Size)

        ' Resumes only if this call did the suspending.
        myResume(bResume)
    End Sub

#Region "Show hide Cal1"
    ''' <summary>
    ''' Re-applying mdFocusDate after the layout change matters when hiding: a focus date held by
    ''' calPrev can no longer stay there, so mySetFocusDate moves it into calDate and raises
    ''' Scrolled. FocusDateChanged is not raised, since the date is the same.
    ''' </summary>
    Private Sub myShowCal1(ByVal bShow As Boolean)
        On Error Resume Next

        Dim bResume As Boolean = mySuspend()

        'save the setting
        mbShowCal1 = bShow

        'reposition the controls
        ShowMiniCals()

        RaiseEvent ShowCalChanged(Me, Nothing)

        'return to original focus date
        mySetFocusDate(mdFocusDate)

        myResume(bResume)
    End Sub

    Private Sub cmdShowCalPrev1_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles cmdShowCalPrev1.Click
        ' Both parts of the Show button row bring calPrev back.
        myShowCal1(True)
    End Sub

    Private Sub cmdShowCalPrev2_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles cmdShowCalPrev2.Click
        myShowCal1(True)
    End Sub

    ''' <summary>
    ''' The calendar's own close request hides it and lets calDate show the previous-month strip.
    ''' </summary>
    Private Sub calPrev_CloseMe(ByVal Sender As Object, ByVal e As EventArgs) Handles calPrev.CloseMe
        myShowCal1(False)
    End Sub
#End Region

#Region "Show/hide cal3"
    ''' <summary>
    ''' Public, unlike myShowCal1, but follows the same steps for calNext: store the flag, lay out,
    ''' raise ShowCalChanged, then apply the focus again.
    ''' </summary>
    Public Sub myShowCal3(ByVal bShow As Boolean)
        On Error Resume Next

        Dim bResume As Boolean = mySuspend()

        'save the setting
        mbShowCal3 = bShow

        'reposition the controls
        ShowMiniCals()

        RaiseEvent ShowCalChanged(Me, Nothing)

        'return to original focus date
        mySetFocusDate(mdFocusDate)

        myResume(bResume)
    End Sub

    Private Sub cmdShowCalNext1_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles cmdShowCalNext1.Click
        ' Both parts of the Show button row bring calNext back.
        myShowCal3(True)
    End Sub

    Private Sub cmdShowCalNext2_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles cmdShowCalNext2.Click
        myShowCal3(True)
    End Sub

    ''' <summary>
    ''' The calendar's own close request hides it and lets calDate show the next-month strip.
    ''' </summary>
    Private Sub calNext_CloseMe(ByVal Sender As Object, ByVal e As EventArgs) Handles calNext.CloseMe
        myShowCal3(False)
    End Sub
#End Region

    Private Sub InitDateRange()

        'this is run when either year changes

        'assigns the focus date for calDate to today's date
        'the focus date for calprev to the month before
        'and the focus date for calnext to the month after
        'also it then assigns the range of possible dates
        'for each based on MinYear & MaxYear

        On Error Resume Next

        ' Suspends once for the whole rebuild. The combo changes below fire their handlers, and
        ' the mySetFocusDate calls those may reach see the flag already set.
        Dim bResume As Boolean = mySuspend()

        Dim dTodayDate As Date
        Dim lStartYear As Integer
        Dim lStartMonth As Integer
        Dim dTemp As Date
        Dim lYear As Integer
        Dim sMonth As String
        Dim lMonth As Integer

        dTodayDate = Now.Date
        lStartYear = dTodayDate.Year
        lStartMonth = dTodayDate.Month

        ' A zero bound counts as unset and falls back to the same defaults as the field
        ' initializers.
        If mlMinYear = 0 Then
            mlMinYear = 1900
        End If
        If mlMaxYear = 0 Then
            mlMaxYear = 2099
        End If

        ' Keeps the current year in range, so the combo index lcalculated from the start year
        ' below is always valid.
        If mlMinYear > lStartYear Then mlMinYear = lStartYear
        If mlMaxYear < lStartYear Then mlMaxYear = lStartYear

        With calPrev
            ' Each outer calendar's range is offset one month so it can always show the month next
            ' to calDate. With years 1900 to 2099, calPrev covers December 1899 to November 2099
            ' and calNext covers February 1900 to January 2100.
            .MinDate = New Date(MinYear - 1, 12, 1)
            .MaxDate = New Date(MaxYear, 11, 30)
            .MinDate = New Date(MinYear - 1, 12, 1)

            ' Starts from the 1st of the month so AddMonths cannot land on a day the neighbour
            ' month lacks.
            .FocusDate = New Date(lStartYear, lStartMonth, 1).AddMonths(-1)
        End With

        With calDate
            .MinDate = New Date(MinYear, 1, 1)
            .MaxDate = New Date(MaxYear, 12, 31)
            .MinDate = New Date(MinYear, 1, 1)

            .FocusDate = dTodayDate
        End With

        With calNext
            .MinDate = New Date(MinYear, 2, 1)
            .MaxDate = New Date(MaxYear + 1, 1, 31)
            .MinDate = New Date(MinYear, 2, 1)

            .FocusDate = New Date(lStartYear, lStartMonth, 1).AddMonths(1)
        End With

        'initialize the year dropdown box
        With cboYear
            .Items.Clear()

            ' One item per year, so item index = year - MinYear. mySetFocusDate and
            ' cboYear_SelectedIndexChanged rely on this mapping.
            For lYear = MinYear To MaxYear
                .Items.Add(lYear.ToString)
            Next
            ' This raises cboYear_SelectedIndexChanged, but calDate already holds today, so the
            ' handler sees the same year and does nothing. The same holds for cboMonth below.
            .SelectedIndex = (lStartYear - MinYear)
        End With

        'initialize the month dropdown box
        With cboMonth
            .Items.Clear()

            For lMonth = 1 To 12
                ' Only the month matters here; the year is used just to build a valid date for the
                ' culture's abbreviated name.
                dTemp = New Date(MinYear, lMonth, 1)

                sMonth = dTemp.ToString("MMM")

                .Items.Add(sMonth)
            Next

            .SelectedIndex = (lStartMonth - 1)
        End With

        ToolTip1.SetToolTip(cmdMoveToday, dTodayDate.ToString("dddd, MMMM dd, yyyy"))

        'and set the internal focus date
        mdFocusDate = dTodayDate

        'done
        myResume(bResume)

    End Sub

    ''' <summary>
    ''' Core of every focus change. It works out which calendar should hold the date (case 1
    ''' calPrev, 2 calDate, 3 calNext), overrides that choice when the calendar is hidden, forced or
    ''' out of range, moves all three calendars, syncs the combos and captions, and raises events.
    ''' Dates outside the year range are ignored.
    ''' </summary>
    Private Sub mySetFocusDate(ByVal dDate As Date, Optional ByVal bForceToMiddleCal As Boolean = False)
        'make sure whole mess is updated

        On Error Resume Next

        Dim bResume As Boolean = mySuspend()

        Dim lYear As Integer
        Dim lMonth As Integer

        'not interested if the date's year falls outside of the
        'known range
        lYear = dDate.Year : lMonth = dDate.Month
        dDate = dDate.Date

        ' An out-of-range year changes nothing, but the suspend token is still passed to myResume
        ' below.
        If mlMinYear <= lYear AndAlso lYear <= mlMaxYear Then
            Dim lCase As Integer
            Dim bScrollOnly As Boolean

            lCase = 0
            bScrollOnly = False

            'which case are we in : 1 - click was on Prev calendar
            '                       2 - click was on this month calendar
            '                       3 - click was on next calendar
            If calPrev.FocusYear = lYear AndAlso calPrev.FocusMonth = lMonth Then
                lCase = 1 : bScrollOnly = True
            ElseIf calDate.FocusYear = lYear AndAlso calDate.FocusMonth = lMonth Then
                lCase = 2 : bScrollOnly = True
            ElseIf calNext.FocusYear = lYear AndAlso calNext.FocusMonth = lMonth Then
                lCase = 3 : bScrollOnly = True
            ElseIf (calPrev.FocusYear = lYear AndAlso calPrev.FocusMonth = lMonth + 1) OrElse (calPrev.FocusYear = lYear + 1 AndAlso calPrev.FocusMonth = 1 AndAlso lMonth = 12) Then
                ' One month before calPrev's month, with December handled across the year end.
                ' Everything shifts back a month and calPrev takes the date.
                lCase = 1 'favors scrolledback by a month
            ElseIf (calNext.FocusYear = lYear AndAlso calNext.FocusMonth = lMonth - 1) OrElse (calNext.FocusYear = lYear - 1 AndAlso calNext.FocusMonth = 12 AndAlso lMonth = 1) Then
                ' One month after calNext's month. If calNext shows April and a May date arrives,
                ' the calendars become March, April and May, with May focused.
                lCase = 3 'favors scrolledahead by a month
            ElseIf calPrev.FocusYear <> lYear AndAlso calPrev.FocusMonth = lMonth Then
                ' Same month number as calPrev but a different year goes to calPrev, keeping the
                ' month in the same position in the stack.
                lCase = 1
            ElseIf calNext.FocusYear <> lYear AndAlso calNext.FocusMonth = lMonth Then
                lCase = 3
            Else
                'default to month in question
                lCase = 2
            End If


            If bForceToMiddleCal = True Then
                If lCase <> 2 Then
                    lCase = 2
                    bScrollOnly = False
                End If
            End If

            'see if we need to forcefully change the case
            If lCase = 1 Then
                ' A hidden calendar cannot hold the focus, so the date moves to calDate and the
                ' months change.
                If mbShowCal1 = False Then
                    lCase = 2
                    bScrollOnly = False
                End If
            ElseIf lCase = 3 Then
                If mbShowCal3 = False Then
                    lCase = 2
                    bScrollOnly = False
                End If
            End If

            If lCase = 1 Then
                ' calPrev cannot go past November of MaxYear, so a December date in MaxYear is
                ' placed in calDate. Likewise calNext cannot show January of MinYear.
                If dDate > calPrev.MaxDate Then
                    lCase = 2
                    bScrollOnly = False
                End If
            ElseIf lCase = 3 Then
                If dDate < calNext.MinDate Then
                    lCase = 2
                    bScrollOnly = False
                End If
            End If

            Select Case lCase
                Case 1
                    'prev calendar is the focus
                    calDate.FocusFrame = False
                    calNext.FocusFrame = False

                    calPrev.FocusDate = dDate

                    ' The neighbours get the 1st of their month; only the focused calendar
                    ' receives the real day.
                    calDate.FocusDate = New Date(lYear, lMonth, 1).AddMonths(1)

                    calNext.FocusDate = New Date(lYear, lMonth, 1).AddMonths(2)

                    calPrev.FocusFrame = True

                Case 2
                    'main calendar is the focus
                    calPrev.FocusFrame = False
                    calNext.FocusFrame = False

                    calPrev.FocusDate = New Date(lYear, lMonth, 1).AddMonths(-1)

                    calDate.FocusDate = dDate

                    calNext.FocusDate = New Date(lYear, lMonth, 1).AddMonths(1)

                    calDate.FocusFrame = True

                Case 3
                    'next calendar is the focus
                    calPrev.FocusFrame = False
                    calDate.FocusFrame = False

                    ' For a May date, calPrev gets March 1, calDate April 1 and calNext the date
                    ' itself.
                    calPrev.FocusDate = New Date(lYear, lMonth, 1).AddMonths(-2)

                    calDate.FocusDate = New Date(lYear, lMonth, 1).AddMonths(-1)

                    calNext.FocusDate = dDate

                    calNext.FocusFrame = True
            End Select

            ' The captions name the months the hidden calendars would show.
            cmdShowCalPrev1.Caption = "Show " + calPrev.FocusDate.ToString("MMM yyyy")

            cmdShowCalNext1.Caption = "Show " + calNext.FocusDate.ToString("MMM yyyy")


            'update the top line
            Dim i As Integer

            ' The combos follow calDate's month and year, not mdFocusDate. Setting SelectedIndex
            ' fires the combo handlers, but they compare against calDate.FocusDate, which is
            ' already updated, so they do nothing.
            i = calDate.FocusYear - mlMinYear
            With cboYear
                If i >= 0 Then
                    If i < .Items.Count Then
                        .SelectedIndex = i
                    End If
                End If
            End With

            i = calDate.FocusMonth - 1
            With cboMonth
                If i >= 0 Then
                    If i < .Items.Count Then
                        .SelectedIndex = i
                    End If
                End If
            End With

            ' Both focus events fire only on a real change; Scrolled below is decided separately.
            If mdFocusDate <> dDate Then
                mdFocusDate = dDate

                'raise some events
                RaiseEvent FocusDateChange()
                RaiseEvent FocusDateChanged(Me, Nothing)
            End If


            If bScrollOnly = False Then
                'means we changed the focus month
                RaiseEvent Scrolled(Me, Nothing)
            End If
        End If

        myResume(bResume)
    End Sub

#Region "Process change in combo box values"
    ''' <summary>
    ''' Moves calDate to the chosen month in calDate's year, keeping the focus day capped at 28 for
    ''' February and 30 for every other month, so day 31 becomes April 30 or February 28. A
    ''' SelectedIndex of -1 gives month 0, which throws and ends up at ErrorHandler.
    ''' </summary>
    Private Sub cboMonth_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboMonth.SelectedIndexChanged
        'change the month
        Dim dTemp As Date
        Dim lYear As Integer
        Dim lTemp As Integer
        Dim iMonth As Integer

        On Error GoTo ErrorHandler

        iMonth = cboMonth.SelectedIndex + 1

        dTemp = calDate.FocusDate

        If dTemp.Month <> iMonth Then
            'change this month's calendar date
            lYear = dTemp.Year
            lTemp = mdFocusDate.Day

            If iMonth = 2 Then
                If lTemp <= 28 Then
                    dTemp = New Date(lYear, iMonth, lTemp)
                Else
                    dTemp = New Date(lYear, iMonth, 28)
                End If
            Else
                If lTemp <= 30 Then
                    dTemp = New Date(lYear, iMonth, lTemp)
                Else
                    dTemp = New Date(lYear, iMonth, 30)
                End If
            End If

            ' Forced into calDate so the month chosen in the combo is always the middle one.
            mySetFocusDate(dTemp, True)
        End If

ErrorHandler:
    End Sub

    ''' <summary>
    ''' Moves calDate to the typed year, keeping its month. A day past 28 in February or past 30
    ''' elsewhere becomes the last day of that month: February 29 becomes February 28 in a non-leap
    ''' year, and January 31 stays January 31. Text that Val reads as 0 makes an invalid date and
    ''' jumps to ErrorHandler.
    ''' </summary>
    Private Sub cboYear_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboYear.SelectedIndexChanged
        'change the year

        Dim dTemp As Date
        Dim iTemp As Integer
        Dim iDay As Integer
        Dim iYear As Integer

        On Error GoTo ErrorHandler

        iYear = CInt(Val(cboYear.Text))
        dTemp = calDate.FocusDate

        If dTemp.Year <> iYear Then
            iTemp = dTemp.Month
            iDay = mdFocusDate.Day

            If (iTemp = 2 AndAlso iDay > 28) OrElse iDay > 30 Then
                dTemp = New Date(iYear, iTemp, 1).AddMonths(1).AddDays(-1)
            Else
                dTemp = New Date(iYear, iTemp, iDay)
            End If

            mySetFocusDate(dTemp, True)
        End If

ErrorHandler:
    End Sub
#End Region

#Region "Focus date movement"
    Private Sub cmdMoveNextDay_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles cmdMoveNextDay.Click
        Dim dTemp As Date
        On Error GoTo ErrorHandler

        ' The day, week, month and Today handlers clamp to the year range like SetFocusDate. Only
        ' the combos and Today force calDate to hold the date; the others may leave it in a
        ' visible outer calendar.
        dTemp = mdFocusDate.Date.AddDays(1)

        If dTemp.Year < mlMinYear Then 'make sure we can handle year turnover
            dTemp = New Date(mlMinYear, 1, 1)
        ElseIf dTemp.Year > mlMaxYear Then
            dTemp = New Date(mlMaxYear, 12, 31)
        End If

        mySetFocusDate(dTemp)

ErrorHandler:
    End Sub

    Private Sub cmdMovePrevDay_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles cmdMovePrevDay.Click
        Dim dTemp As Date
        On Error GoTo ErrorHandler

        dTemp = mdFocusDate.Date.AddDays(-1)

        If dTemp.Year < mlMinYear Then 'make sure we can handle year turnover
            dTemp = New Date(mlMinYear, 1, 1)
        ElseIf dTemp.Year > mlMaxYear Then
            dTemp = New Date(mlMaxYear, 12, 31)
        End If

        mySetFocusDate(dTemp)

ErrorHandler:
    End Sub

    Private Sub cmdMoveNextMonth_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles cmdMoveNextMonth.Click
        Dim iDay As Integer
        Dim iMonth As Integer
        Dim iYear As Integer
        Dim dTemp As Date
        Dim dFocusDate As Date


        On Error GoTo ErrorHandler

        dFocusDate = mdFocusDate.Date

        iDay = dFocusDate.Day
        iMonth = dFocusDate.Month
        iYear = dFocusDate.Year

        'get new year and month
        If iMonth = 12 Then
            dTemp = New Date(iYear + 1, 1, iDay)
        ElseIf iMonth = 1 Then
            'first watch for month-end weirdness
            If iDay <= 28 Then
                dTemp = New Date(iYear, 2, iDay)
            Else
                dTemp = New Date(iYear, 2, 28)
            End If
        Else
            ' The day is capped at 30 before adding a month, so March 31 becomes April 30 and
            ' August 31 becomes September 30, never the 31st.
            If iDay <= 30 Then
                dTemp = New Date(iYear, iMonth, iDay).AddMonths(1)
            Else
                dTemp = New Date(iYear, iMonth, 30).AddMonths(1)
            End If
        End If

        If dTemp.Year < mlMinYear Then 'make sure we can handle year turnover
            dTemp = New Date(mlMinYear, 1, 1)
        ElseIf dTemp.Year > mlMaxYear Then
            dTemp = New Date(mlMaxYear, 12, 31)
        End If

        mySetFocusDate(dTemp)

ErrorHandler:
    End Sub

    Private Sub cmdMovePrevMonth_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles cmdMovePrevMonth.Click
        Dim iDay As Integer
        Dim iMonth As Integer
        Dim iYear As Integer
        Dim dTemp As Date
        Dim dFocusDate As Date

        On Error GoTo ErrorHandler 'this will allow us to handle errant dates gracefully

        dFocusDate = mdFocusDate.Date

        iDay = dFocusDate.Day
        iMonth = dFocusDate.Month
        iYear = dFocusDate.Year

        'get new year and month
        If iMonth = 1 Then
            dTemp = New Date(iYear - 1, 12, iDay)
        ElseIf iMonth = 3 Then
            'first watch for month-end weirdness
            If iDay <= 28 Then
                dTemp = New Date(iYear, 2, iDay)
            Else
                dTemp = New Date(iYear, 2, 28)
            End If
        Else
            'first watch for month-end weirdness
            If iDay <= 30 Then
                dTemp = New Date(iYear, iMonth, iDay).AddMonths(-1)
            Else
                dTemp = New Date(iYear, iMonth, 30).AddMonths(-1)
            End If
        End If

        If dTemp.Year < mlMinYear Then 'make sure we can handle year turnover
            dTemp = New Date(mlMinYear, 1, 1)
        ElseIf dTemp.Year > mlMaxYear Then
            dTemp = New Date(mlMaxYear, 12, 31)
        End If

        mySetFocusDate(dTemp)

ErrorHandler:
    End Sub

    Private Sub cmdMoveNextWeek_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles cmdMoveNextWeek.Click
        Dim dTemp As Date

        On Error GoTo ErrorHandler

        'get new year and month
        dTemp = mdFocusDate.Date.AddDays(7)

        If dTemp.Year < mlMinYear Then 'make sure we can handle year turnover
            dTemp = New Date(mlMinYear, 1, 1)
        ElseIf dTemp.Year > mlMaxYear Then
            dTemp = New Date(mlMaxYear, 12, 31)
        End If

        mySetFocusDate(dTemp)

ErrorHandler:
    End Sub

    Private Sub cmdMovePrevWeek_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles cmdMovePrevWeek.Click
        Dim dTemp As Date

        On Error GoTo ErrorHandler

        'get new year and month
        dTemp = mdFocusDate.Date.AddDays(-7)

        If dTemp.Year < mlMinYear Then 'make sure we can handle year turnover
            dTemp = New Date(mlMinYear, 1, 1)
        ElseIf dTemp.Year > mlMaxYear Then
            dTemp = New Date(mlMaxYear, 12, 31)
        End If

        mySetFocusDate(dTemp)

ErrorHandler:
    End Sub

    Private Sub cmdMoveToday_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles cmdMoveToday.Click
        On Error Resume Next

        RaiseEvent TodayClicked(Me, Nothing)

        'today's date
        mySetFocusDate(Now, True)
    End Sub

    ''' <summary>
    ''' MoveDays, MoveWeeks and MoveMonths pass through SetFocusDate, so the result is clamped to
    ''' the year range. A zero step skips the call, so no events fire.
    ''' </summary>
    Public Sub MoveDays(ByVal lDays As Integer)
        'changes the focus date by the specified number of days
        On Error Resume Next

        If lDays <> 0 Then
            SetFocusDate(mdFocusDate.AddDays(lDays), False)
        End If
    End Sub

    Public Sub MoveWeeks(ByVal lWeeks As Integer)
        'changes the focus date by the specified number of weeks
        On Error Resume Next

        If lWeeks <> 0 Then
            SetFocusDate(mdFocusDate.AddDays(lWeeks * 7), False)
        End If
    End Sub

    Public Sub MoveMonths(ByVal lMonths As Integer)
        'changes the focus date by the specified number of months
        On Error Resume Next

        If lMonths <> 0 Then
            ' Uses DateTime.AddMonths, which clamps to the target month's last day: January 31
            ' plus one month gives the end of February. The month buttons cap the day at 30
            ' instead.
            SetFocusDate(mdFocusDate.AddMonths(lMonths), False)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Tries calPrev, calDate and calNext in turn, each only if shown, until one returns a date on
    ''' or after MinDate. Y is shifted into each calendar's coordinates; calDate's shift also
    ''' subtracts picMiniCals.Top.
    ''' </summary>
    Public Function DateAtPosition(ByVal X As Integer, ByVal Y As Integer) As Date
        'given the x & y coordinates w/in this control, return the date
        'appearing at that point.  Will return the day before MinDate if out
        'of bounds.
        On Error Resume Next

        Dim dMin As Date = MinDate
        ' Despite its name, dMax is the miss value, one day before MinDate; it stays the result
        ' unless a calendar reports a date in range.
        Dim dMax As Date = dMin.AddDays(-1)

        Dim dReturn As Date = dMax
        Dim dDate As Date = dMax

        If mbShowCal1 = True Then
            If dDate < dMin Then
                With calPrev
                    dDate = .DateAtPosition(X, Y - .Top)

                    ' A calendar answering below its own MinDate counts as a miss, so the next
                    ' calendar is tried.
                    If dDate < .MinDate Then dDate = dMax
                End With
            End If
        End If

        If dDate < dMin Then
            With calDate
                dDate = .DateAtPosition(X, Y - .Top - picMiniCals.Top)

                If dDate < .MinDate Then dDate = dMax
            End With
        End If

        If mbShowCal3 = True Then
            If dDate < dMin Then
                With calNext
                    dDate = .DateAtPosition(X, Y - .Top)

                    If dDate < .MinDate Then dDate = dMax
                End With
            End If
        End If

        ' A hit is returned only if it lies within MinDate through MaxDate; otherwise the day
        ' before MinDate comes back.
        If dDate >= dMin And dDate <= MaxDate Then
            dReturn = dDate
        End If

        Return dReturn
    End Function

#End Region


End Class
End Namespace
