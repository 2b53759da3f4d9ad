' Implements a month-view calendar control that draws a 7×6 day grid on its own surface, with an
' optional heading, a border and a vertical scroll bar that steps through months. Public
' properties hold per-day state for the focused month: back colours, a second back colour, corner
' tag colours, fore colours and text. Each colour is an OLE colour integer with a matching "is
' set" flag. Property setters change a field and then call RefreshMe, which only paints once the
' first Paint event has set mbOKtoRefresh and mbOKtoPaint. myPaint rebuilds the column and row
' boundary arrays and the day-number array snum, and GetSquare, the mouse handlers and the drag
' handlers read those arrays back to map a point to a day. Moving FocusDate to another month, by
' code, by a click or by scrolling, clears the colour flags and repaints.
Namespace QUAVABEX
Partial Class rbCalendar3
    Inherits rbControlBase
    ''' <summary>
    ''' myPaint adds 3 pixels of margin for every style except rbCal3BorderOff. The Raised and
    ''' Sunken styles draw a window-frame outer line, and the 3D styles pair light and dark system
    ''' colours.
    ''' </summary>
    Public Enum rbCalBorderStyles3
        rbCal3BorderOff = 0
        rbCal3BorderRaised = 1
        rbCal3BorderSunken = 2
        rbCal3Border3DRaised = 3
        rbCal3Border3DSunken = 4
    End Enum
    ''' <summary>
    ''' These three parameterless events fire from the matching property setters before the control
    ''' repaints.
    ''' </summary>
    Event ScrollBarChange()
    Event FocusDateChange()
    Event BorderStyleChange()
    Event Change(ByVal Sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Hides the inherited Click. It is raised only after a mouse button is pressed and released
    ''' over the same numbered day cell, and only after FocusDate has moved to that day.
    ''' </summary>
    Shadows Event Click(ByVal Sender As Object, ByVal e As System.EventArgs)
    Event ColorsCleared(ByVal Sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' sDroppedData is the dragged "Text" data. bIsCopy is true when the final effect was Copy.
    ''' When the drop missed a numbered day, bIsDroppedOnDate is false and dDroppedOnDate is the
    ''' first of the focused month.
    ''' </summary>
    Event Dropped(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs, ByVal sDroppedData As String, ByVal bIsCopy As Boolean, ByVal bIsDroppedOnDate As Boolean, ByVal dDroppedOnDate As DateTime)
    ''' <summary>
    ''' All layout is computed in client-area pixels, so these two values drive the column widths,
    ''' the row heights, the heading centring and the scroll bar placement.
    ''' </summary>
    Private Function myScaleWidth() As Integer
        Return Me.ClientRectangle.Width
    End Function
    Private Function myScaleHeight() As Integer
        Return Me.ClientRectangle.Height
    End Function
    ''' <summary>
    ''' Returns whatever mySetFontTo reports. Nothing is repainted when that fails or when
    ''' bDoRefresh is False, which lets callers batch several changes before one repaint.
    ''' </summary>
    Public Function SetFont(ByVal iPointSize As Single, ByVal bIsBold As Boolean, Optional ByVal bDoRefresh As Boolean = True) As Boolean
        On Error Resume Next
        Dim bRetVal As Boolean = mySetFontTo(iPointSize, bIsBold)
        If bRetVal Then
            If bDoRefresh Then
                RefreshMe(True)
            End If
        End If
        SetFont = bRetVal
    End Function
    ''' <summary>
    ''' Stays False until the first Paint event, so myPaint returns at once when called earlier.
    ''' </summary>
    Private mbOKtoPaint As Boolean
    ''' <summary>
    ''' Also set only by the Paint handler. Until then RefreshMe does nothing, so property setters
    ''' used during construction cause no drawing.
    ''' </summary>
    Private mbOKtoRefresh As Boolean
    ''' <summary>
    ''' The time part is dropped. The scroll bar range is expressed as month indices Year*12 + Month
    ''' - 1, the same encoding VScroll1_Change decodes.
    ''' </summary>
    Public Property MinDate() As Date
        Get
            MinDate = dMinDate
        End Get
        Set(ByVal Value As Date)
            On Error Resume Next
            If dMinDate <> Value.Date Then
                dMinDate = Value.Date
                ' For example, 15 March 2024 gives 2024*12 + 3 - 1 = 24290. Any error, such as a
                ' minimum above the current Maximum, is skipped silently because of On Error
                ' Resume Next.
                VScroll1.Minimum = dMinDate.Year * 12 + dMinDate.Month - 1
            End If
        End Set
    End Property
    Private dMinDate As DateTime
    Public Property MaxDate() As Date
        Get
            MaxDate = dMaxDate
        End Get
        Set(ByVal Value As DateTime)
            On Error Resume Next
            If dMaxDate <> Value.Date Then
                dMaxDate = Value.Date
                ' A WinForms scroll bar can only reach Maximum - LargeChange + 1 through user
                ' scrolling. Adding LargeChange - 1 lets the thumb reach the MaxDate month itself.
                VScroll1.Maximum = dMaxDate.Year * 12 + dMaxDate.Month - 1 + VScroll1.LargeChange - 1
            End If
        End Set
    End Property
    Private dMaxDate As DateTime
    ''' <summary>
    ''' First day of the focused month, derived on each read from dFocusDate.
    ''' </summary>
    Public ReadOnly Property FirstDate() As DateTime
        Get
            FirstDate = New DateTime(dFocusDate.Year, dFocusDate.Month, 1)
        End Get
    End Property
    ''' <summary>
    ''' The incoming value is truncated to a date and clamped into MinDate..MaxDate. Nothing happens
    ''' when the clamped value equals the current focus date, so no events fire.
    ''' </summary>
    Public Property FocusDate() As DateTime
        Get
            FocusDate = dFocusDate
        End Get
        Set(ByVal Value As DateTime)
            On Error Resume Next
            Value = Value.Date
            If Value < dMinDate Then
                Value = dMinDate
            End If
            If Value > dMaxDate Then
                Value = dMaxDate
            End If
            Dim bNewMonth As Boolean
            If dFocusDate <> Value Then
                ' Day colours belong to one displayed month, so all colour flags are cleared when
                ' the year or month changes. Day text is not cleared here.
                If dFocusDate.Month <> Value.Month OrElse dFocusDate.Year <> Value.Year Then
                    ClearColors()
                    bNewMonth = True
                End If
                dFocusDate = Value
                ' Keeps the scroll thumb on the focused month. A programmatic Value change does
                ' not raise the Scroll event, so VScroll1_Change is not re-entered. An
                ' out-of-range value is skipped under On Error Resume Next.
                VScroll1.Value = dFocusDate.Year * 12 + dFocusDate.Month - 1
                RaiseEvent FocusDateChange()
                ' A day change inside the same month only needs a repaint when the focus frame is
                ' shown, because the frame is the only drawing that depends on the focused day.
                ' FocusDateChange always precedes Change.
                If bFocusFrame OrElse bNewMonth Then
                    RefreshMe(True)
                End If
                RaiseEvent Change(Me, Nothing)
            End If
        End Set
    End Property
    Private dFocusDate As DateTime
    ''' <summary>
    ''' Turning this on makes myPaint draw a grid-coloured frame around the focused day's cell.
    ''' </summary>
    Public Property FocusFrame() As Boolean
        Get
            FocusFrame = bFocusFrame
        End Get
        Set(ByVal Value As Boolean)
            If bFocusFrame <> Value Then
                bFocusFrame = Value
                RefreshMe(True)
            End If
        End Set
    End Property
    Private bFocusFrame As Boolean
    ''' <summary>
    ''' Today's number is drawn bold only when the focused month is the current month and the
    ''' control font is not already bold.
    ''' </summary>
    Public Property TodayIsBold() As Boolean
        Get
            TodayIsBold = bTodayIsBold
        End Get
        Set(ByVal Value As Boolean)
            If bTodayIsBold <> Value Then
                bTodayIsBold = Value
                RefreshMe(True)
            End If
        End Set
    End Property
    Private bTodayIsBold As Boolean = False
    Public Property TodayIsColored() As Boolean
        Get
            TodayIsColored = bTodayIsColored
        End Get
        Set(ByVal Value As Boolean)
            If bTodayIsColored <> Value Then
                bTodayIsColored = Value
                RefreshMe(True)
            End If
        End Set
    End Property
    Private bTodayIsColored As Boolean = False
    ''' <summary>
    ''' Stored as an OLE colour integer. myPaint uses it for the double outline around today's
    ''' number band when TodayIsColored is on.
    ''' </summary>
    Public Property TodayColor() As Integer
        Get
            TodayColor = lTodayColor
        End Get
        Set(ByVal Value As Integer)
            If lTodayColor <> Value Then
                lTodayColor = Value
                RefreshMe(True)
            End If
        End Set
    End Property
    Private lTodayColor As Integer = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Red)
    ''' <summary>
    ''' When hidden, the weekday-name row starts directly below the top margin, and no heading
    ''' height is reserved.
    ''' </summary>
    Public Property HideHeading() As Boolean
        Get
            HideHeading = bHideHeading
        End Get
        Set(ByVal Value As Boolean)
            If bHideHeading <> Value Then
                bHideHeading = Value
                RefreshMe(True)
            End If
        End Set
    End Property
    Private bHideHeading As Boolean = False
    Public Property HeadingIsBold() As Boolean
        Get
            HeadingIsBold = bHeadingIsBold
        End Get
        Set(ByVal Value As Boolean)
            If bHeadingIsBold <> Value Then
                bHeadingIsBold = Value
                RefreshMe(True)
            End If
        End Set
    End Property
    Private bHeadingIsBold As Boolean = False
    ''' <summary>
    ''' Reorders the weekday names and shifts the day numbers in snum so that Monday is the first
    ''' column.
    ''' </summary>
    Public Property StartOnMonday() As Boolean
        Get
            StartOnMonday = bStartOnMonday
        End Get
        Set(ByVal Value As Boolean)
            If bStartOnMonday <> Value Then
                bStartOnMonday = Value
                RefreshMe(True)
            End If
        End Set
    End Property
    Private bStartOnMonday As Boolean
    ''' <summary>
    ''' Cached copy of DaysInMonth taken at the start of each day-grid paint. It bounds the day
    ''' numbers written into snum and the text boxes hidden afterwards.
    ''' </summary>
    Private lDaysInMonth As Integer
    ''' <summary>
    ''' Values outside None..Both are ignored. Only ScrollBars.Vertical makes myPaint show VScroll1
    ''' and reserve its width on the right.
    ''' </summary>
    Public Property ScrollBar() As ScrollBars
        Get
            ScrollBar = lScrollBar
        End Get
        Set(ByVal Value As ScrollBars)
            If Value >= ScrollBars.None Then
                If Value <= ScrollBars.Both Then
                    If lScrollBar <> Value Then
                        lScrollBar = Value
                        RaiseEvent ScrollBarChange()
                        RefreshMe(True)
                    End If
                End If
            End If
        End Set
    End Property
    Private lScrollBar As ScrollBars
    ''' <summary>
    ''' Hides the inherited BorderStyle, so the base control's border is not used. Errors in the
    ''' setter are swallowed.
    ''' </summary>
    Public Shadows Property BorderStyle() As rbCalBorderStyles3
        Get
            BorderStyle = lBorderStyle
        End Get
        Set(ByVal Value As rbCalBorderStyles3)
            On Error Resume Next
            If lBorderStyle <> Value Then
                lBorderStyle = Value
                RaiseEvent BorderStyleChange()
                RefreshMe(True)
            End If
        End Set
    End Property
    Private lBorderStyle As rbCalBorderStyles3
    ''' <summary>
    ''' The per-day arrays have 32 slots indexed by day of month 1..31; slot 0 is never read by the
    ''' accessors. A value persists after its flag is cleared and only counts while the matching
    ''' bIs…Set flag is True.
    ''' </summary>
    Private lDayColor(31) As Integer
    Private bIsDayColorSet(31) As Boolean
    Private lDayForeColor(31) As Integer
    Private bIsDayForeColorSet(31) As Boolean
    Private sDayText(31) As String
    Private bIsDayTextSet(31) As Boolean
    Private bDayColor2On As Boolean
    Private lDayColor2(31) As Integer
    Private bIsDayColor2Set(31) As Boolean
    Private bDayTagColorOn As Boolean
    Private lDayTagColor(31) As Integer
    Private bIsDayTagColorSet(31) As Boolean
    ''' <summary>
    ''' Default property, so calendar(5) = colour sets day 5. Indices outside 1..DaysInMonth of the
    ''' focused month read as 0 and are ignored on write. Writing a colour also sets its flag.
    ''' </summary>
    Default Property DayColor(ByVal Index As Integer) As Integer
        Get
            On Error Resume Next
            If Index > 0 Then
                If Index <= DaysInMonth Then
                    DayColor = lDayColor(Index)
                Else
                    DayColor = 0
                End If
            Else
                DayColor = 0
            End If
        End Get
        Set(ByVal Value As Integer)
            On Error Resume Next
            If Index > 0 Then
                If Index <= DaysInMonth Then
                    bIsDayColorSet(Index) = True
                    lDayColor(Index) = Value
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' Lets a caller hide or re-enable a stored colour without losing it. Setting the flag True
    ''' reuses whatever value the slot last held.
    ''' </summary>
    Public Property IsDayColorSet(ByVal Index As Integer) As Boolean
        Get
            On Error Resume Next
            If Index > 0 Then
                If Index <= DaysInMonth Then
                    IsDayColorSet = bIsDayColorSet(Index)
                Else
                    IsDayColorSet = False
                End If
            Else
                IsDayColorSet = False
            End If
        End Get
        Set(ByVal Value As Boolean)
            On Error Resume Next
            If Index > 0 Then
                If Index <= DaysInMonth Then
                    bIsDayColorSet(Index) = Value
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' Read by ForegroundColor when drawing the day number. When no fore colour is set, the number
    ''' is drawn in black.
    ''' </summary>
    Public Property DayForeColor(ByVal Index As Integer) As Integer
        Get
            On Error Resume Next
            If Index > 0 Then
                If Index <= DaysInMonth Then
                    DayForeColor = lDayForeColor(Index)
                Else
                    DayForeColor = 0
                End If
            Else
                DayForeColor = 0
            End If
        End Get
        Set(ByVal Value As Integer)
            On Error Resume Next
            If Index > 0 Then
                If Index <= DaysInMonth Then
                    bIsDayForeColorSet(Index) = True
                    lDayForeColor(Index) = Value
                End If
            End If
        End Set
    End Property
    Public Property IsDayForeColorSet(ByVal Index As Integer) As Boolean
        Get
            On Error Resume Next
            If Index > 0 Then
                If Index <= DaysInMonth Then
                    IsDayForeColorSet = bIsDayForeColorSet(Index)
                Else
                    IsDayForeColorSet = False
                End If
            Else
                IsDayForeColorSet = False
            End If
        End Get
        Set(ByVal Value As Boolean)
            On Error Resume Next
            If Index > 0 Then
                If Index <= DaysInMonth Then
                    bIsDayForeColorSet(Index) = Value
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' While off, BackgroundColor2 ignores lDayColor2, so no cell's number band is split in two.
    ''' </summary>
    Public Property DayColor2On() As Boolean
        Get
            DayColor2On = bDayColor2On
        End Get
        Set(ByVal Value As Boolean)
            If bDayColor2On <> Value Then
                bDayColor2On = Value
                RefreshMe(True)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Second band colour for a day. When it differs from the day's main colour and DayColor2On is
    ''' set, myPaint splits the number band at its horizontal midpoint.
    ''' </summary>
    Public Property DayColor2(ByVal Index As Integer) As Integer
        Get
            On Error Resume Next
            If Index > 0 Then
                If Index <= DaysInMonth Then
                    DayColor2 = lDayColor2(Index)
                Else
                    DayColor2 = 0
                End If
            Else
                DayColor2 = 0
            End If
        End Get
        Set(ByVal Value As Integer)
            On Error Resume Next
            If Index > 0 Then
                If Index <= DaysInMonth Then
                    bIsDayColor2Set(Index) = True
                    lDayColor2(Index) = Value
                End If
            End If
        End Set
    End Property
    Public Property IsDayColor2Set(ByVal Index As Integer) As Boolean
        Get
            On Error Resume Next
            If Index > 0 Then
                If Index <= DaysInMonth Then
                    IsDayColor2Set = bIsDayColor2Set(Index)
                Else
                    IsDayColor2Set = False
                End If
            Else
                IsDayColor2Set = False
            End If
        End Get
        Set(ByVal Value As Boolean)
            On Error Resume Next
            If Index > 0 Then
                If Index <= DaysInMonth Then
                    bIsDayColor2Set(Index) = Value
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' While off, stored tag colours are kept but not drawn.
    ''' </summary>
    Public Property DayTagColorOn() As Boolean
        Get
            DayTagColorOn = bDayTagColorOn
        End Get
        Set(ByVal Value As Boolean)
            If bDayTagColorOn <> Value Then
                bDayTagColorOn = Value
                RefreshMe(True)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Colour of the small square myPaint draws in the top-right corner of the day's number band.
    ''' </summary>
    Public Property DayTagColor(ByVal Index As Integer) As Integer
        Get
            On Error Resume Next
            If Index > 0 Then
                If Index <= DaysInMonth Then
                    DayTagColor = lDayTagColor(Index)
                Else
                    DayTagColor = 0
                End If
            Else
                DayTagColor = 0
            End If
        End Get
        Set(ByVal Value As Integer)
            On Error Resume Next
            If Index > 0 Then
                If Index <= DaysInMonth Then
                    bIsDayTagColorSet(Index) = True
                    lDayTagColor(Index) = Value
                End If
            End If
        End Set
    End Property
    Public Property IsDayTagColorSet(ByVal Index As Integer) As Boolean
        Get
            On Error Resume Next
            If Index > 0 Then
                If Index <= DaysInMonth Then
                    IsDayTagColorSet = bIsDayTagColorSet(Index)
                Else
                    IsDayTagColorSet = False
                End If
            Else
                IsDayTagColorSet = False
            End If
        End Get
        Set(ByVal Value As Boolean)
            On Error Resume Next
            If Index > 0 Then
                If Index <= DaysInMonth Then
                    bIsDayTagColorSet(Index) = Value
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' Unlike the colour properties, an out-of-range index reads as the string "0" rather than 0.
    ''' The text is shown in the day's text box, below the number band.
    ''' </summary>
    Public Property DayText(ByVal Index As Integer) As String
        Get
            On Error Resume Next
            If Index > 0 Then
                If Index <= DaysInMonth Then
                    DayText = sDayText(Index)
                Else
                    DayText = "0"
                End If
            Else
                DayText = "0"
            End If
        End Get
        Set(ByVal Value As String)
            On Error Resume Next
            If Index > 0 Then
                If Index <= DaysInMonth Then
                    bIsDayTextSet(Index) = True
                    sDayText(Index) = Value
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' A day whose flag is set but whose text is empty still has its text box hidden by myPaint.
    ''' </summary>
    Public Property IsDayTextSet(ByVal Index As Integer) As Boolean
        Get
            On Error Resume Next
            If Index > 0 Then
                If Index <= DaysInMonth Then
                    IsDayTextSet = bIsDayTextSet(Index)
                Else
                    IsDayTextSet = False
                End If
            Else
                IsDayTextSet = False
            End If
        End Get
        Set(ByVal Value As Boolean)
            On Error Resume Next
            If Index > 0 Then
                If Index <= DaysInMonth Then
                    bIsDayTextSet(Index) = Value
                End If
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
    ''' Uses VB's Weekday with its default Sunday = 1 numbering, whatever StartOnMonday is set to.
    ''' </summary>
    Public ReadOnly Property FocusWeekday() As Integer
        Get
            FocusWeekday = Weekday(dFocusDate)
        End Get
    End Property
    ''' <summary>
    ''' Month lengths are fixed except February. February is found by stepping one day past the 28th
    ''' and checking whether the date is still in February.
    ''' </summary>
    Public ReadOnly Property DaysInMonth() As Integer
        Get
            On Error Resume Next
            Dim iYear As Integer
            Dim iMonth As Integer
            Dim dNow2 As DateTime
            iYear = dFocusDate.Year
            iMonth = dFocusDate.Month
            Select Case iMonth
                Case 1, 3, 5, 7, 8, 10, 12
                    DaysInMonth = 31
                Case 4, 6, 9, 11
                    DaysInMonth = 30
                Case Else
                    DaysInMonth = 28
                    ' For example, 2024-02-28 plus one day is 2024-02-29, still February, so 29 is
                    ' returned. In 2023 the result is 1 March, so 28 stays.
                    dNow2 = New DateTime(iYear, 2, 28)
                    dNow2 = dNow2.AddDays(1)
                    If dNow2.Month = 2 Then
                        DaysInMonth = 29
                    End If
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Clears the back, second, tag and fore colour flags for every slot. The stored colours stay
    ''' in place. Raises ColorsCleared but does not repaint.
    ''' </summary>
    Public Sub ClearColors()
        On Error Resume Next
        Dim iCtr As Integer
        For iCtr = 0 To 31
            bIsDayColorSet(iCtr) = False
            bIsDayForeColorSet(iCtr) = False
            bIsDayColor2Set(iCtr) = False
            bIsDayTagColorSet(iCtr) = False
        Next iCtr
        RaiseEvent ColorsCleared(Me, Nothing)
    End Sub
    ''' <summary>
    ''' Hides all day text on the next paint. It raises no event and does not repaint by itself.
    ''' </summary>
    Public Sub ClearText()
        On Error Resume Next
        Dim iCtr As Integer
        For iCtr = 0 To 31
            bIsDayTextSet(iCtr) = False
        Next iCtr
    End Sub
    ''' <summary>
    ''' Resets the back colour, fore colour and text flags, then raises ColorsCleared. The flags for
    ''' the second colour and the tag colour are left as they are.
    ''' </summary>
    Public Sub ClearAll()
        On Error Resume Next
        Dim iCtr As Integer
        For iCtr = 0 To 31
            bIsDayColorSet(iCtr) = False
            bIsDayForeColorSet(iCtr) = False
            bIsDayTextSet(iCtr) = False
        Next iCtr
        RaiseEvent ColorsCleared(Me, Nothing)
    End Sub
    ''' <summary>
    ''' Routes the standard Refresh through RefreshMe so that it honours the first-paint gate and
    ''' clears the surface before drawing.
    ''' </summary>
    Public Overrides Sub Refresh()
        RefreshMe(True)
    End Sub
    ''' <summary>
    ''' Does nothing before the first Paint event. With bClearFirst set, ClearGraphics runs before
    ''' myPaint so the previous drawing does not show through.
    ''' </summary>
    Public Sub RefreshMe(ByVal bClearFirst As Boolean)
        On Error Resume Next
        If mbOKtoRefresh Then
            If bClearFirst Then
                ClearGraphics()
            End If
            myPaint()
        End If
    End Sub
    ''' <summary>
    ''' Starts the control on today's date with no time part.
    ''' </summary>
    Private Sub UserControl_Initialize()
        dFocusDate = Now.Date
    End Sub
    ''' <summary>
    ''' cl(0..7) are the x boundaries of the seven columns, with cl(7) as the right edge, and
    ''' cw(0..6) are the column widths. myPaint rebuilds both on each paint.
    ''' </summary>
    Private cw(7) As Integer
    Private cl(7) As Integer
    ''' <summary>
    ''' ct(0..6) are the y boundaries of the six rows, with ct(6) as the bottom edge, and ch(0..5)
    ''' are the row heights.
    ''' </summary>
    Private ch(6) As Integer
    Private ct(6) As Integer
    ''' <summary>
    ''' One entry per grid cell, numbered row*7 + column, holding the day number as text or "" for a
    ''' blank cell. The mouse and drop handlers read it to turn a cell into a date.
    ''' </summary>
    Private snum(41) As String
    ''' <summary>
    ''' Cell index under the pointer at mouse-down, or -1 outside the grid. MouseUp compares against
    ''' it.
    ''' </summary>
    Private lMouseDown As Integer
    Private Sub rbCalendar3_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Dim X As Integer = eventArgs.X
        Dim Y As Integer = eventArgs.Y
        lMouseDown = GetSquare(X, Y)
    End Sub
    ''' <summary>
    ''' A click counts only when the press and release hit the same cell. Dragging from one day to
    ''' another, or releasing outside the grid (-1), selects nothing.
    ''' </summary>
    Private Sub rbCalendar3_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        Dim X As Integer = eventArgs.X
        Dim Y As Integer = eventArgs.Y
        On Error Resume Next
        Dim iSquare As Integer = GetSquare(X, Y)
        If lMouseDown = iSquare Then
            If lMouseDown >= 0 And lMouseDown <= 41 Then
                ' Blank cells hold "", which Val turns into 0, so they are skipped.
                Dim iDay As Integer = CInt(Val(snum(lMouseDown)))
                If iDay > 0 Then
                    ' FocusDate is set before Click is raised, so Click handlers already see the
                    ' new date.
                    FocusDate = New DateTime(dFocusDate.Year, dFocusDate.Month, iDay)
                    RaiseEvent Click(Me, Nothing)
                End If
            End If
        End If
    End Sub
    Private Sub rbCalendar3_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        e.Effect = myDragDropEffect(e.AllowedEffect)
    End Sub
    Private Sub rbCalendar3_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragOver
        e.Effect = myDragDropEffect(e.AllowedEffect)
    End Sub
    ''' <summary>
    ''' Holding Ctrl gives Copy when the source allows it. Otherwise the effect is Move when
    ''' allowed, and None in every other case, which refuses the drop.
    ''' </summary>
    Private Function myDragDropEffect(ByVal AllowedEffect As System.Windows.Forms.DragDropEffects) As System.Windows.Forms.DragDropEffects
        On Error Resume Next
        If (Control.ModifierKeys And Keys.Control) <> 0 And (AllowedEffect And DragDropEffects.Copy) <> 0 Then
            myDragDropEffect = DragDropEffects.Copy
        ElseIf ((AllowedEffect And DragDropEffects.Move) <> 0) Then
            myDragDropEffect = DragDropEffects.Move
        Else
            myDragDropEffect = DragDropEffects.None
        End If
    End Function
    ''' <summary>
    ''' Resolves which day, if any, lies under the drop point, then passes the text data and that
    ''' date to Dropped handlers. The control itself changes nothing.
    ''' </summary>
    Private Sub rbCalendar3_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        On Error Resume Next
        Dim iX As Integer = e.X
        Dim iY As Integer = e.Y
        Dim iSquare As Integer
        Dim sDroppedData As String = ""
        Dim bIsCopy As Boolean = False
        Dim bIsDroppedOnDate As Boolean = False
        Dim dDroppedOnDate As DateTime
        ' DragEventArgs coordinates are screen-based, so the control's screen origin is subtracted
        ' to get the client coordinates GetSquare expects.
        Dim pPoint As Point = Me.PointToScreen(New Point(0, 0))
        iX = iX - pPoint.X
        iY = iY - pPoint.Y
        bIsCopy = (e.Effect = DragDropEffects.Copy)
        iSquare = GetSquare(iX, iY)
        If iSquare >= 0 Then
            If snum(iSquare) <> "" Then
                ' The cell's day number is combined with the focused year and month, so a drop
                ' always targets the month currently shown.
                dDroppedOnDate = New DateTime(dFocusDate.Year, dFocusDate.Month, CInt(Val(snum(iSquare))))
                bIsDroppedOnDate = True
            End If
        End If
        If bIsDroppedOnDate = False Then
            dDroppedOnDate = New DateTime(dFocusDate.Year, dFocusDate.Month, 1)
        End If
        ' Only the "Text" data format is read. When the data holds no text, the result is
        ' converted to a string.
        sDroppedData = CStr(e.Data.GetData("Text"))
        RaiseEvent Dropped(sender, e, sDroppedData, bIsCopy, bIsDroppedOnDate, dDroppedOnDate)
    End Sub
    ''' <summary>
    ''' Maps a client point to a cell index 0..41 (column + row*7) using the boundary arrays from
    ''' the last paint. It returns -1 outside the grid.
    ''' </summary>
    Private Function GetSquare(ByVal X As Integer, ByVal Y As Integer) As Integer
        On Error Resume Next
        Dim i As Integer
        Dim j As Integer
        If X >= cl(0) And X <= cl(7) Then
            If Y >= ct(0) And Y <= ct(6) Then
                For i = 0 To 6
                    ' A column or row is matched when the point lies before its right or lower
                    ' boundary. For example, with cl = 2,16,30,… a point at x = 20 falls in column
                    ' 1, and a point in row 2 then gives index 1 + 2*7 = 15.
                    If X < cl(i + 1) Then
                        For j = 0 To 5
                            If Y < ct(j + 1) Then
                                GetSquare = CInt(i + j * 7)
                                Exit Function
                            End If
                        Next j
                        Exit For
                    End If
                Next i
            End If
        End If
        ' Also reached by a point exactly on cl(7) or ct(6). The range check admits it, but the
        ' strict < comparisons match no column or row.
        GetSquare = -1
    End Function
    ''' <summary>
    ''' The first Paint event enables both gates, and only after that do property setters and
    ''' RefreshMe draw anything.
    ''' </summary>
    Private Sub rbCalendar3_Paint(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        On Error Resume Next
        mbOKtoRefresh = True
        mbOKtoPaint = True
        myPaint()
    End Sub
    ''' <summary>
    ''' Draws the whole control in this order: border, heading, weekday names, grid lines, day cells
    ''' with colours, number and text box, then the optional focus frame. The draw calls take corner
    ''' coordinates, and the trailing True on several of them is passed through unchanged.
    ''' </summary>
    Private Sub myPaint()
        On Error Resume Next
        If Not mbOKtoPaint Then Exit Sub
        Dim h As Integer
        Dim w As Integer
        Dim i As Integer
        Dim iYear As Integer
        Dim iMonth As Integer
        Dim sDisplay As String = ""
        Dim iTempWidth As Integer
        Dim iTempHeight As Integer
        Dim iTop As Integer
        Dim iHeadingHeight As Integer
        Dim iTH As Integer
        Dim iTextWidth As Integer
        Dim iTextHeight As Integer
        Dim iFirstGroup As Integer
        Dim bIsCurrentMonth As Boolean
        Dim dNow As DateTime = Now
        Dim iNow As Integer
        Dim iDay As Integer
        Dim iColor As Integer
        Dim iColor2 As Integer
        Dim iColorDefault As Integer
        Dim i1 As Integer
        Dim i2 As Integer
        Dim i3 As Integer
        Dim i4 As Integer
        Dim i5 As Integer
        Dim i6 As Integer
        Dim i7 As Integer
        Dim i8 As Integer
        Dim iVert As Integer
        Dim iHorz As Integer
        Dim iWidth As Integer
        Dim iHeight As Integer
        Dim thistxt As TextBox = Nothing
        ' iNow stays 0 unless the focused month is the current month, so no cell matches "today"
        ' in other months.
        If dFocusDate.Year = dNow.Year Then
            If dFocusDate.Month = dNow.Month Then
                bIsCurrentMonth = True
                iNow = dNow.Day
            End If
        End If
        ' The height of a sample string sets the height of the weekday-name row.
        StringSize("May", iTextWidth, iTextHeight)
        ' Base margin of 2 pixels on each side, grown to 5 when a border is drawn.
        iWidth = 2
        iHeight = 2
        iFirstGroup = 2
        If lBorderStyle <> rbCalBorderStyles3.rbCal3BorderOff Then
            iWidth = iWidth + 3
            iHeight = iHeight + 3
        End If
        ' iHorz is the right-hand inset and also covers the scroll bar width. iVert is the bottom
        ' inset.
        iHorz = iWidth
        iVert = iHeight
        If lScrollBar = ScrollBars.Vertical Then
            iHorz = iHorz + VScroll1.Width
        End If
        If lScrollBar = ScrollBars.Vertical Then
            VScroll1.SetBounds(myScaleWidth() - VScroll1.Width, 0, VScroll1.Width, myScaleHeight())
            VScroll1.Visible = True
        Else
            VScroll1.Visible = False
        End If
        If lBorderStyle <> rbCalBorderStyles3.rbCal3BorderOff Then
            Dim iColor0 As Color
            Dim iColor1 As Color
            Dim iColor2Temp As Color
            Dim iColor3 As Color
            Select Case lBorderStyle
                Case rbCalBorderStyles3.rbCal3BorderRaised
                    iColor0 = System.Drawing.SystemColors.WindowFrame
                    iColor1 = System.Drawing.SystemColors.WindowFrame
                    iColor2Temp = System.Drawing.SystemColors.ControlLightLight
                    iColor3 = System.Drawing.SystemColors.ControlDark
                Case rbCalBorderStyles3.rbCal3BorderSunken
                    iColor0 = System.Drawing.SystemColors.WindowFrame
                    iColor1 = System.Drawing.SystemColors.WindowFrame
                    iColor2Temp = System.Drawing.SystemColors.ControlDark
                    iColor3 = System.Drawing.SystemColors.ControlLightLight
                Case rbCalBorderStyles3.rbCal3Border3DRaised
                    iColor0 = System.Drawing.SystemColors.ControlLightLight
                    iColor1 = System.Drawing.SystemColors.ControlDark
                    iColor2Temp = System.Drawing.SystemColors.ControlLightLight
                    iColor3 = System.Drawing.SystemColors.ControlDark
                Case Else
                    iColor0 = System.Drawing.SystemColors.ControlDark
                    iColor1 = System.Drawing.SystemColors.ControlLightLight
                    iColor2Temp = System.Drawing.SystemColors.ControlDark
                    iColor3 = System.Drawing.SystemColors.ControlLightLight
            End Select

            ' The border is drawn inside the client area, stopping short of the scroll bar when
            ' one is shown.
            w = myScaleWidth() - 1
            h = myScaleHeight() - 1
            If lScrollBar = ScrollBars.Vertical Then
                w = w - VScroll1.Width
            End If
            ' Each border is two nested rectangles: the outer pair uses iColor0 for the top and
            ' left and iColor1 for the bottom and right, and the inner pair does the same with
            ' iColor2Temp and iColor3.
            DrawLine(0, 0, w, 0, iColor0)
            DrawLine(0, 0, 0, h, iColor0)
            DrawLine(0, h, w, h, iColor1)
            DrawLine(w, 0, w, h + 1, iColor1)
            DrawLine(1, 1, w - 1, 1, iColor2Temp)
            DrawLine(1, 1, 1, h - 1, iColor2Temp)
            DrawLine(1, h - 1, w - 1, h - 1, iColor3)
            DrawLine(w - 1, 1, w - 1, h, iColor3)
        End If
        iTop = iHeight
        ' iHeadingHeight is the y position where the weekday names start.
        If bHideHeading Then
            iHeadingHeight = iTop
        Else
            sDisplay = dFocusDate.ToString("MMMM yyyy")
            ' The heading uses a font 6 points larger than the control font and is bold only when
            ' HeadingIsBold is set.
            StringSizeFont(sDisplay, iTempWidth, iTempHeight, Me.Font.SizeInPoints + 6, bHeadingIsBold)
            iHeadingHeight = iTop + iTempHeight + iFirstGroup
            ' Centred in the space between the left margin and the right inset.
            PrintStringFont(sDisplay, iWidth + (myScaleWidth() - iWidth - iHorz - iTempWidth) \ 2, iTop, Me.Font.SizeInPoints + 6, bHeadingIsBold)
        End If
        ' iTH is the top of the day grid, below the heading, the weekday row and a 2-pixel gap.
        iTH = iHeadingHeight + iTextHeight + iFirstGroup
        iTempWidth = myScaleWidth() - iWidth - iHorz
        cl(0) = iWidth
        ' Width is shared so the columns fill it exactly: each column takes the remaining width
        ' divided by the remaining columns. For 100 pixels this gives 14,14,14,14,14,15,15, and
        ' cl(7) = cl(0) + 100.
        cw(0) = iTempWidth \ 7
        For i = 1 To 7
            cl(i) = cl(i - 1) + cw(i - 1)
            If i < 7 Then
                cw(i) = (cl(0) + iTempWidth - cl(i)) \ (7 - i)
            End If
        Next i
        Dim iNameHeight As Integer
        Dim sDayNames(6) As String
        ' WeekdayName with a Sunday base gives 2..7 for Monday..Saturday and 1 for Sunday, which
        ' is placed last.
        If bStartOnMonday Then
            For i = 0 To 5
                sDayNames(i) = WeekdayName(i + 2, True, FirstDayOfWeek.Sunday)
            Next i
            sDayNames(6) = WeekdayName(1, True, FirstDayOfWeek.Sunday)
        Else
            For i = 0 To 6
                sDayNames(i) = WeekdayName(i + 1, True, FirstDayOfWeek.Sunday)
            Next i
        End If
        For i = 0 To 6
            StringSize(sDayNames(i), iTempWidth, iNameHeight)
            PrintString(sDayNames(i), cl(i) + (cw(i) - iTempWidth) \ 2, iHeadingHeight)
        Next i
        ' Rows follow the same remainder scheme as the columns, spread over the height left below
        ' iTH and above the bottom inset.
        iTempHeight = myScaleHeight() - iTH - iVert
        ct(0) = iTH
        ch(0) = iTempHeight \ 6
        For i = 1 To 6
            ct(i) = ct(i - 1) + ch(i - 1)
            If i < 6 Then
                ch(i) = (ct(0) + iTempHeight - ct(i)) \ (6 - i)
            End If
        Next i
        ' A single grid colour is used for the grid lines and the focus frame.
        Dim iGridColor As Integer = CInt(Val("&H0606060&"))
        For i = 0 To 7
            DrawLine(cl(i), ct(0), cl(i), ct(6), iGridColor, True)
        Next i
        For i = 0 To 6
            DrawLine(cl(0), ct(i), cl(7), ct(i), iGridColor, True)
        Next i
        lDaysInMonth = DaysInMonth
        iMonth = dFocusDate.Month
        iYear = dFocusDate.Year

        ' Offset of day 1 in a Sunday-first layout. A month starting on Wednesday has Weekday 4,
        ' so the offset is 3 and snum(3) = "1".
        iTempWidth = Weekday(New DateTime(iYear, iMonth, 1)) - 1
        Dim bIsToday As Boolean
        For i = 0 To iTempWidth - 1
            snum(i) = ""
        Next i
        For i = iTempWidth To 41
            If i - iTempWidth >= lDaysInMonth Then
                snum(i) = ""
            Else
                snum(i) = (i - iTempWidth + 1).ToString
            End If
        Next i
        ' Converts the Sunday-first layout. When cell 0 is blank, a shift of one cell left moves
        ' the Wednesday example from cell 3 to cell 2.
        If bStartOnMonday Then
            If snum(0).Length = 0 Then
                For i = 0 To 40
                    snum(i) = snum(i + 1)
                Next i
                snum(41) = ""
            Else
                ' A month starting on Sunday has "1" in cell 0, so everything moves 6 cells right
                ' and the 1st sits in the Sunday column at the end of row 0. Even a 31-day month
                ' then ends at cell 36, so the dropped tail was blank.
                For i = 41 To 6 Step -1
                    snum(i) = snum(i - 6)
                Next i
                For i = 0 To 5
                    snum(i) = ""
                Next i
            End If
        End If
        ' The number band height comes from the size of a digit, so the band fits one line of day
        ' numbers.
        StringSize("1", iTextWidth, iTextHeight)
        ' Today is bolded only when the font is not already bold, since bolding a bold font would
        ' show no difference.
        Dim bIsCurrentMonth2 As Boolean = bIsCurrentMonth And bTodayIsBold And Not Me.Font.Bold
        For i = 0 To 41
            i1 = i Mod 7 '       column
            i2 = i \ 7 '        row
            i3 = cl(i1) + 1 ' left
            w = cl(i1) + cw(i1) - 1 ' right
            i4 = ct(i2) + 1 ' top
            h = ct(i2) + ch(i2) - 1 'bottom
            ' Each cell is split into a number band from i4 to i5 and a text area from i5+1 to h.
            i5 = i4 + iTextHeight + 1 '           text takes top
            If snum(i).Length > 0 Then
                iDay = CInt(Val(snum(i)))
                iColor = BackgroundColor(iDay)
                iColor2 = BackgroundColor2(iDay)
                iColorDefault = BackgroundColorDefault()
                ' Matching colours that equal the white default fill the whole cell white.
                ' Matching non-default colours fill only the band. When the colours differ, the
                ' band is split in two.
                If iColor = iColor2 Then
                    If iColor = iColorDefault Then
                        DrawRectFilled(i3, i4, w, h, iColorDefault, True)
                    Else
                        DrawRectFilled(i3, i4, w, i5, iColor, True)
                        DrawRectFilled(i3, i5 + 1, w, h, iColorDefault, True)
                    End If
                Else
                    ' i6 is the horizontal midpoint: the left half takes the main colour and the
                    ' right half the second colour.
                    i6 = (i3 + w) \ 2
                    DrawRectFilled(i3, i4, i6, i5, iColor, True)
                    DrawRectFilled(i6 + 1, i4, w, i5, iColor2, True)
                    DrawRectFilled(i3, i5 + 1, w, h, iColorDefault, True)
                End If
                ' A two-pixel outline in TodayColor is drawn around today's number band.
                If bIsCurrentMonth And bTodayIsColored Then
                    If Val(snum(i)) = iNow Then
                        iColor = lTodayColor
                        DrawRectNoFill(i3, i4, w, i5, iColor, True)
                        DrawRectNoFill(i3 + 1, i4 + 1, w - 1, i5 - 1, iColor, True)
                    End If
                End If
                ' Tag square in the band's top-right corner with a side of half the band height.
                ' For i4 = 10 and i5 = 24, i8 = 17 and the square spans w-7..w by 10..17.
                If bDayTagColorOn Then
                    If bIsDayTagColorSet(iDay) Then
                        iColor2 = lDayTagColor(iDay)
                        i8 = (i4 + i5) \ 2
                        i7 = w - (i8 - i4)
                        DrawRectFilled(i7, i4, w, i8, iColor2, True)
                    End If
                End If
                ' All numbers are drawn 4 pixels right and 2 down from the cell corner, in the
                ' day's fore colour.
                If bIsCurrentMonth2 Then
                    bIsToday = iDay = iNow
                    PrintStringFontColor(iDay.ToString, cl(i1) + 4, ct(i2) + 2, Me.Font.SizeInPoints, bIsToday, ForegroundColor(iDay), True)
                Else
                    PrintStringColor(iDay.ToString, cl(i1) + 4, ct(i2) + 2, ForegroundColor(iDay), True)
                End If
                ' Day n is shown in text box txtDay(n-1).
                Select Case iDay
                    Case 1
                        thistxt = txtDay0
                    Case 2
                        thistxt = txtDay1
                    Case 3
                        thistxt = txtDay2
                    Case 4
                        thistxt = txtDay3
                    Case 5
                        thistxt = txtDay4
                    Case 6
                        thistxt = txtDay5
                    Case 7
                        thistxt = txtDay6
                    Case 8
                        thistxt = txtDay7
                    Case 9
                        thistxt = txtDay8
                    Case 10
                        thistxt = txtDay9
                    Case 11
                        thistxt = txtDay10
                    Case 12
                        thistxt = txtDay11
                    Case 13
                        thistxt = txtDay12
                    Case 14
                        thistxt = txtDay13
                    Case 15
                        thistxt = txtDay14
                    Case 16
                        thistxt = txtDay15
                    Case 17
                        thistxt = txtDay16
                    Case 18
                        thistxt = txtDay17
                    Case 19
                        thistxt = txtDay18
                    Case 20
                        thistxt = txtDay19
                    Case 21
                        thistxt = txtDay20
                    Case 22
                        thistxt = txtDay21
                    Case 23
                        thistxt = txtDay22
                    Case 24
                        thistxt = txtDay23
                    Case 25
                        thistxt = txtDay24
                    Case 26
                        thistxt = txtDay25
                    Case 27
                        thistxt = txtDay26
                    Case 28
                        thistxt = txtDay27
                    Case 29
                        thistxt = txtDay28
                    Case 30
                        thistxt = txtDay29
                    Case 31
                        thistxt = txtDay30
                End Select
                ' The box is placed inside the text area with a one-pixel inset and shown only
                ' when text is set and non-empty. In every other case it is hidden.
                If bIsDayTextSet(iDay) Then
                    If Not String.IsNullOrEmpty(sDayText(iDay)) Then
                        thistxt.SetBounds(i3 + 1, i5 + 1, w - i3 - 2, h - i5 - 2)
                        ' Text longer than 10000 characters is shown cut to its first 10000.
                        If sDayText(iDay).Length > 10000 Then
                            thistxt.Text = sDayText(iDay).Substring(0, 10000)
                        Else
                            thistxt.Text = sDayText(iDay)
                        End If
                        thistxt.Visible = True
                    Else
                        thistxt.Visible = False
                    End If
                Else
                    thistxt.Visible = False
                End If
            Else
                ' Blank cells are filled with the control's BackColor so they stand apart from day
                ' cells.
                DrawRectFilled(i3, i4, w, h, System.Drawing.ColorTranslator.ToOle(MyBase.BackColor), True)
            End If
        Next i
        ' Day cells beyond the month length never reach the loop above, so their text boxes could
        ' stay visible from a longer month. For a 30-day month only txtDay30 (day 31) is hidden,
        ' and for a 28-day February txtDay28 to txtDay30 are hidden.
        For i = lDaysInMonth To 30
            Select Case i
                Case 28
                    txtDay28.Visible = False
                Case 29
                    txtDay29.Visible = False
                Case 30
                    txtDay30.Visible = False
            End Select
        Next i

        ' Finds the cell whose number equals the focused day and draws a frame one pixel outside
        ' its grid lines.
        If bFocusFrame Then
            iDay = dFocusDate.Day
            For i = 0 To 41
                If iDay = Val(snum(i)) Then
                    i1 = i Mod 7 '      column
                    i2 = i \ 7 '        row
                    i3 = cl(i1) ' left
                    w = cl(i1) + cw(i1) ' right
                    i4 = ct(i2) ' top
                    h = ct(i2) + ch(i2) ' bottom
                    ' Four strips in the grid colour make the frame: left, top, bottom and right,
                    ' each about two pixels wide including the grid line.
                    DrawRectFilled(i3 - 1, i4 - 1, i3, h + 1, iGridColor, True)
                    DrawRectFilled(i3 - 1, i4 - 1, w + 1, i4, iGridColor, True)
                    DrawRectFilled(i3 - 1, h, w + 1, h + 1, iGridColor, True)
                    DrawRectFilled(w, i4 - 1, w + 1, h + 1, iGridColor, True)
                    Exit For
                End If
            Next i
        End If
    End Sub
    ''' <summary>
    ''' Returns white unless the day is within the focused month and has its colour flag set.
    ''' </summary>
    Private Function BackgroundColor(ByVal lDay As Integer) As Integer
        On Error Resume Next
        BackgroundColor = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White)
        If lDay > 0 And lDay <= DaysInMonth Then
            If bIsDayColorSet(lDay) Then
                BackgroundColor = lDayColor(lDay)
            End If
        End If
    End Function
    Private Function BackgroundColorDefault() As Integer
        On Error Resume Next
        BackgroundColorDefault = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White)
    End Function
    ''' <summary>
    ''' Returns black unless a fore colour is set for a valid day.
    ''' </summary>
    Private Function ForegroundColor(ByVal lDay As Integer) As Integer
        On Error Resume Next
        ForegroundColor = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Black)
        If lDay > 0 Then
            If lDay <= DaysInMonth Then
                If bIsDayForeColorSet(lDay) Then
                    ForegroundColor = lDayForeColor(lDay)
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Starts from the main colour, so the two colours compare equal unless DayColor2On is set and
    ''' a second colour is flagged for the day. Only then does myPaint split the band.
    ''' </summary>
    Private Function BackgroundColor2(ByVal lDay As Integer) As Integer
        On Error Resume Next
        BackgroundColor2 = BackgroundColor(lDay)
        If lDay > 0 Then
            If lDay <= DaysInMonth Then
                If bDayColor2On Then
                    If bIsDayColor2Set(lDay) Then
                        BackgroundColor2 = lDayColor2(lDay)
                    End If
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Decodes a month index back into year and month. For example, 24290 \ 12 = 2024 and 24290 Mod
    ''' 12 + 1 = 3, which is March 2024. It keeps the focused day where the target month allows and
    ''' hands the result to FocusDate, which clamps and repaints.
    ''' </summary>
    Private Sub VScroll1_Change(ByVal newScrollValue As Integer)
        On Error Resume Next
        Dim lY As Integer = newScrollValue \ 12
        Dim lM As Integer = newScrollValue Mod 12 + 1
        If dFocusDate.Year <> lY Or dFocusDate.Month <> lM Then
            Dim lD As Integer = dFocusDate.Day
            ' Days 1..28 exist in every month. A later day is checked by adding it to the 1st. If
            ' it overflows, the largest of 31..29 that stays in the month is used, otherwise 28.
            ' From 31 January, February 2023 gives 28 and February 2024 gives 29.
            If lD > 28 Then
                Dim i As Integer
                If lM <> New DateTime(lY, lM, 1).AddDays(lD - 1).Month Then
                    lD = 28
                    For i = 31 To 29 Step -1
                        If lM = New DateTime(lY, lM, 1).AddDays(i - 1).Month Then
                            lD = i
                            Exit For
                        End If
                    Next i
                End If
            End If
            ' The FocusDate setter applies MinDate and MaxDate, clears colours on the month change
            ' and raises its events.
            FocusDate = New DateTime(lY, lM, lD)
        End If
    End Sub
    ''' <summary>
    ''' Clicking the scroll bar sends keyboard focus back to the calendar control.
    ''' </summary>
    Private Sub VScroll1_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles VScroll1.Enter
        On Error Resume Next
        Me.Focus()
    End Sub
    ''' <summary>
    ''' Only EndScroll is acted on, so dragging the thumb changes the month once, when it is
    ''' released.
    ''' </summary>
    Private Sub VScroll1_Scroll(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles VScroll1.Scroll
        Dim Type As System.Windows.Forms.ScrollEventType = eventArgs.Type
        Select Case Type
            Case System.Windows.Forms.ScrollEventType.EndScroll
                VScroll1_Change(eventArgs.NewValue)
        End Select
    End Sub
End Class
End Namespace
