' Shows one calendar year as twelve month calendars in a four by three grid, with a row of year
' buttons across the top. Showing a year takes two steps: LoadYear checks the owner id and the
' year, fetches that year's day colors from the web service, and stores them with the new selected
' year; ShowYear then sets the button captions, enables the buttons and sets each month's date
' range, and paints the stored colors. SelectYear runs both steps under a wait cursor and is used
' by the back, next and year-list handlers. Methods return Int32 codes, where 0 means success and
' the error text is left in ErrorDescription. Clicking a month raises ClickDate, and resizing lays
' the grid out again.
Namespace QUAVABEX
Friend Class rbCalYear
    Inherits UserControl

    ''' <summary>
    ''' Holds the text of the last failure from LoadYear, SelectYear or ShowYear. It is never
    ''' cleared on success, so read it only after a nonzero return code.
    ''' </summary>
    Public ErrorDescription As String
    ''' <summary>
    ''' The year now loaded. It starts as the current year and is changed only by a successful
    ''' LoadYear. It drives the button captions, the list index and the color filter in
    ''' ShowCalColors.
    ''' </summary>
    Private mlSelectedYear As Int32
    ''' <summary>
    ''' Owner id stored by every LoadYear call, even one that fails the id check. SelectYear reuses
    ''' it, so the navigation buttons load data only after LoadYear has been given a valid id.
    ''' </summary>
    Private msShowUid As String

    'DayColors
    Private mDayColors As List(Of DorvaZa.CalColorDate.ColorDateItem)
    '=================================================

#Region "A. Events"
    ''' <summary>
    ''' Carries the message raised by ErrorLoadingYear.
    ''' </summary>
    <System.Runtime.InteropServices.ProgId("ErrorLoadingYearEventArgs_NET.ErrorLoadingYearEventArgs")> Public NotInheritable Class ErrorLoadingYearEventArgs
        Inherits EventArgs
        Public sError As String
        ''' <summary>
        ''' The value is only copied into the field. A concatenated expression can still be passed
        ''' here because VB hands a ByRef parameter a temporary.
        ''' </summary>
        Public Sub New(ByRef sError As String)
            MyBase.New()
            Me.sError = sError
        End Sub
    End Class

    ''' <summary>
    ''' Raised only when a year picked from lstYear fails to load. Failures from the back and next
    ''' buttons are not reported through this event.
    ''' </summary>
    Event ErrorLoadingYear(ByVal Sender As System.Object, ByVal e As ErrorLoadingYearEventArgs)

    <System.Runtime.InteropServices.ProgId("ClickDateEventArgs_NET.ClickDateEventArgs")> Public NotInheritable Class ClickDateEventArgs
        Inherits EventArgs
        Public dDate As Date
        Public Sub New(ByRef dDate As Date)
            MyBase.New()
            Me.dDate = dDate
        End Sub
    End Class

    ''' <summary>
    ''' Raised with the FocusDate of the month calendar that was clicked.
    ''' </summary>
    Event ClickDate(ByVal Sender As Object, ByVal e As ClickDateEventArgs)

#End Region

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
        ' Must run after InitializeComponent because it sets ranges on the designer-created Cal1
        ' to Cal12.
        UserControl_Initialize()
    End Sub

    ' Provide width/height of the client area.
    Private Function myScaleWidth() As Int32
        ' The client rectangle excludes borders, so PositionYear lays out only the usable area.
        myScaleWidth = Me.ClientRectangle.Width ' ScaleWidth
    End Function

    Private Function myScaleHeight() As Int32
        myScaleHeight = Me.ClientRectangle.Height ' ScaleHeight
    End Function

#Region "C. Properties"

    ''' <summary>
    ''' The getter reads only Cal1, while the setter writes all twelve calendars. The values stay
    ''' consistent only if they are changed through this property.
    ''' </summary>
    Public Property StartOnMonday() As Boolean
        Get
            StartOnMonday = Cal1.StartOnMonday
        End Get

        Set(ByVal vNewValue As Boolean)
            '== modifies all read/write calendars ===
            Cal1.StartOnMonday = vNewValue
            Cal2.StartOnMonday = vNewValue
            Cal3.StartOnMonday = vNewValue
            Cal4.StartOnMonday = vNewValue
            Cal5.StartOnMonday = vNewValue
            Cal6.StartOnMonday = vNewValue
            Cal7.StartOnMonday = vNewValue
            Cal8.StartOnMonday = vNewValue
            Cal9.StartOnMonday = vNewValue
            Cal10.StartOnMonday = vNewValue
            Cal11.StartOnMonday = vNewValue
            Cal12.StartOnMonday = vNewValue
        End Set
    End Property

    Public ReadOnly Property SelectedYear() As Int32
        Get
            SelectedYear = mlSelectedYear
        End Get
    End Property

#End Region

#Region "D. Public Interface"


    ''' <summary>
    ''' Redraws the control from mlSelectedYear and the cached mDayColors without fetching anything,
    ''' so it belongs after a LoadYear that returned 0. It returns ShowCalColors' code (0 or -49),
    ''' or -823 if an error is raised here.
    ''' </summary>
    Public Function ShowYear() As Int32
        '==============================================================
        'PURP: This procedure shows the selected year
        'Note: The only time the year buttons show (the year text) is 
        'right after the control is initialized or right after the end 
        'of the year has been reached, and you've gone back or forward 
        'a year.
        '==============================================================

        Dim lRepaintTime As Int32

        On Error GoTo ShowYear_Error
        ' Refreshes only when the list was actually open, so the area it covered is repainted
        ' before the captions change.
        If lstYear.Visible Then
            lstYear.Visible = False
            Me.Refresh()
        End If
        lstYear.Visible = False

        cmdYear.Caption = CStr(mlSelectedYear)
        ' The tooltip text uses today's year, not the selected year.
        ToolTip1.SetToolTip(cmdYear, " Go to " & CStr(Date.Now.Year) & " ")

        cmdNext1.Caption = CStr(mlSelectedYear + 1)
        ' The neighbour buttons keep to the same 1900 to 2099 window that LoadYear enforces. For
        ' example, with 2098 selected, Next1 shows 2099 and is enabled, while Next2 shows 2100 and
        ' is disabled. Captions are set even for years that are out of range.
        If mlSelectedYear + 1 <= 2099 Then
            cmdNext1.Enabled = True
        Else
            cmdNext1.Enabled = False
        End If

        cmdNext2.Caption = CStr(mlSelectedYear + 2)
        If mlSelectedYear + 2 <= 2099 Then
            cmdNext2.Enabled = True
        Else
            cmdNext2.Enabled = False
        End If

        cmdBack1.Caption = CStr(mlSelectedYear - 1)
        ' For example, with 1901 selected, Back1 (1900) is enabled and Back2 (1899) is disabled.
        If mlSelectedYear - 1 >= 1900 Then
            cmdBack1.Enabled = True
        Else
            cmdBack1.Enabled = False
        End If

        cmdBack2.Caption = CStr(mlSelectedYear - 2)
        If mlSelectedYear - 2 >= 1900 Then
            cmdBack2.Enabled = True
        Else
            cmdBack2.Enabled = False
        End If

        '=== populate the calendars ===
        mySetCalRange(Cal1, mlSelectedYear, 1)
        ' Each calendar is held to its own month, so Cal1 is January through Cal12 is December.
        ' The colors are keyed on the same mapping.
        mySetCalRange(Cal2, mlSelectedYear, 2)
        mySetCalRange(Cal3, mlSelectedYear, 3)
        mySetCalRange(Cal4, mlSelectedYear, 4)
        mySetCalRange(Cal5, mlSelectedYear, 5)
        mySetCalRange(Cal6, mlSelectedYear, 6)
        mySetCalRange(Cal7, mlSelectedYear, 7)
        mySetCalRange(Cal8, mlSelectedYear, 8)
        mySetCalRange(Cal9, mlSelectedYear, 9)
        mySetCalRange(Cal10, mlSelectedYear, 10)
        mySetCalRange(Cal11, mlSelectedYear, 11)
        mySetCalRange(Cal12, mlSelectedYear, 12)

ShowYear_CalColors:

        '=== Show colors ===
        lRepaintTime = ShowCalColors()

' Reached both on the normal path and from the error handler. Resume Next here keeps the cleanup
' from raising again.
ShowYear_Cleanup:
        On Error Resume Next

        '=== set return values ===
        ShowYear = lRepaintTime
        Exit Function
ShowYear_Error:
        ErrorDescription = Err.Description
        ' -823 is the catch-all code that SelectYear and LoadYear also use for unexpected errors.
        lRepaintTime = -823
        Resume ShowYear_Cleanup
    End Function

    ''' <summary>
    ''' Restricts one calendar to one month. For 2024 and month 2, MinDate is Feb 1, and MaxDate is
    ''' Mar 1 minus one day, which is Feb 29. FocusDate is set to the first of the month.
    ''' </summary>
    Private Sub mySetCalRange(ByRef uCal As rbCalendar4, ByVal iYear As Integer, ByVal iMonth As Integer)
        On Error Resume Next
        uCal.MinDate = New Date(iYear, iMonth, 1)
        uCal.MaxDate = New Date(iYear, iMonth, 1).AddMonths(1).AddDays(-1)
        uCal.FocusDate = New Date(iYear, iMonth, 1)
    End Sub

    ''' <summary>
    ''' Called by the navigation handlers. It returns LoadYear's nonzero code as it is, and
    ''' otherwise returns ShowYear's result. bRefresh is passed through to force a new fetch even
    ''' when the year is unchanged.
    ''' </summary>
    Private Function SelectYear(ByVal lYear As Int32, Optional bRefresh As Boolean = False) As Int32
        '=== called whenever the user selects a new year ===
        Dim bTurnOff As Boolean

        On Error GoTo SelectYear_Error
        '=== turn WaitCursor on ===
        If System.Windows.Forms.Cursor.Current IsNot Nothing AndAlso System.Windows.Forms.Cursor.Current.Equals(Cursors.Default) Then
            bTurnOff = True
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        End If

        '=== make sure listbox is closed ===
        If lstYear.Visible Then
            lstYear.Visible = False
            Me.Refresh() ' surround by these lines to kill the 3d line
        End If
        lstYear.Visible = False

        ' Uses the id cached by the last LoadYear, because SelectYear takes no id of its own.
        SelectYear = LoadYear(lYear, msShowUid, bRefresh)
        ' Redraws only on success. After a failed load, the previous year stays on screen and
        ' mlSelectedYear is unchanged.
        If SelectYear = 0 Then
            SelectYear = ShowYear()
        End If

SelectYear_Cleanup:
        On Error Resume Next
        '=== turn WaitCursor off ===
        If bTurnOff Then
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End If
        Exit Function
SelectYear_Error:
        ErrorDescription = Err.Description
        SelectYear = -823
        Resume SelectYear_Cleanup
    End Function

    ''' <summary>
    ''' Public entry that sets the owner and fetches one year's colors without repainting. It
    ''' returns 0 on success or when the year is already loaded, -42 for a bad id, -44 for a year
    ''' outside 1900 to 2099, -101 when the request fails, -102 on permission denied and -823 on any
    ''' raised error. Call ShowYear after a 0 return.
    ''' </summary>
    Public Function LoadYear(ByVal lYear As Int32, ByVal sShowUid As String, Optional bRefresh As Boolean = False) As Int32

        On Error GoTo LoadYear_Error

        '=== always cache the passed ShowUid ===
        Me.msShowUid = sShowUid

        ' The id must pass AccGuidHelper's check before any request is sent.
        If AccGuidHelper.IsValidGuidAndNotNullGuid(Me.msShowUid, "B") = False Then
            '=== invalid ===
            LoadYear = -42
            Me.ErrorDescription = "The given user id is invalid."
        ElseIf lYear < 1900 OrElse lYear > 2099 Then
            LoadYear = -44
            Me.ErrorDescription = "The selected year is out of range."
        End If

        ' The return value is still 0 here only if neither check assigned an error code.
        If LoadYear = 0 Then
            ' When the same year is asked for again without bRefresh, the service call is skipped
            ' and the cached colors are kept, and the function returns 0.
            If bRefresh = False AndAlso mlSelectedYear = lYear Then
                'already selected
            Else
                ' DirectCast raises if the parent form is of another type, which sends control to
                ' the -823 handler. A control with no parent form gets Nothing instead.
                Dim uParentForm As frmAccCalMain = DirectCast(Me.ParentForm, frmAccCalMain)
                Dim dYear As DateTime = New Date(lYear, 1, 1)

                '===== call WS for day colors
                Dim wsColorDateList As DorvaZa.CalColorDate.ColorDateListRequest = New DorvaZa.CalColorDate.ColorDateListRequest
                wsColorDateList.aid = ApiCredentials.gApiAid
                wsColorDateList.sid = ApiCredentials.gApiSid
                ' Sends the local time zone id along with the account credentials.
                wsColorDateList.tzid = TimeZoneInfo.Local.Id
                wsColorDateList.OwnerUid = Me.msShowUid
                wsColorDateList.StartDate = dYear
                ' Counts the days to next Jan 1 and adds one. For 2024 that is 366 + 1 = 367, and
                ' for 2023 it is 365 + 1 = 366, so next Jan 1 is included too. ShowCalColors drops
                ' that extra day by its year filter.
                wsColorDateList.TotalDays = CInt(DateDiff(DateInterval.Day, dYear, New Date(lYear + 1, 1, 1))) + 1
                wsColorDateList.IncludeInactive = False

                Dim apiColorDateList As OaApiClient.CalColorDate.ColorDateList = New OaApiClient.CalColorDate.ColorDateList(ApiHttpClient.gApiHttpClient)
                '===== error sending to server
                If apiColorDateList.DoAction(wsColorDateList) <> 0 Then
                    ErrorDescription = apiColorDateList.HttpError.Message
                    Return -101 'CalColorDateListFailure
                End If

                Dim wsColorDateListResult = apiColorDateList.ResultObject
                '------------------------

                '===== permission denied
                If wsColorDateListResult.PermissionDenied Then
                    ErrorDescription = "Permission denied"
                    Return -102 'CalColorDatePermissionDenied
                End If

                mDayColors = wsColorDateListResult.ColorDates
                ' A missing list is replaced by an empty one, so ShowCalColors paints nothing
                ' rather than dealing with Nothing.
                If mDayColors Is Nothing Then
                    mDayColors = New List(Of DorvaZa.CalColorDate.ColorDateItem)
                End If
                ' The year is committed only after its colors have arrived, so SelectedYear and
                ' mDayColors change together.
                mlSelectedYear = lYear

            End If
        End If

LoadYear_Cleanup:
        On Error Resume Next
        Exit Function
LoadYear_Error:
        ErrorDescription = Err.Description
        LoadYear = -823
        Resume LoadYear_Cleanup

    End Function

    ''' <summary>
    ''' Clearing must come before painting because mySetCalColor fills the first free color slot.
    ''' Without it, the previous year's colors would keep occupying the slots.
    ''' </summary>
    Private Sub myClearAllColors()
        '=== completely clear all calendar colors ===
        On Error Resume Next
        Cal1.ClearColors()
        Cal2.ClearColors()
        Cal3.ClearColors()
        Cal4.ClearColors()
        Cal5.ClearColors()
        Cal6.ClearColors()
        Cal7.ClearColors()
        Cal8.ClearColors()
        Cal9.ClearColors()
        Cal10.ClearColors()
        Cal11.ClearColors()
        Cal12.ClearColors()
    End Sub

    ''' <summary>
    ''' Forces each calendar to repaint once after all day colors have been set.
    ''' </summary>
    Private Sub myRefreshAllCals()
        On Error Resume Next
        Cal1.Refresh()
        Cal2.Refresh()
        Cal3.Refresh()
        Cal4.Refresh()
        Cal5.Refresh()
        Cal6.Refresh()
        Cal7.Refresh()
        Cal8.Refresh()
        Cal9.Refresh()
        Cal10.Refresh()
        Cal11.Refresh()
        Cal12.Refresh()
    End Sub
    ''' <summary>
    ''' Clears every calendar and then paints each stored color onto its month. It returns 0
    ''' normally and -49 if the clearing or the loop raises, and the calendars are refreshed in both
    ''' cases.
    ''' </summary>
    Private Function ShowCalColors() As Int32
        Dim lDay As Int32
        Dim lMonth As Int32
        Dim lYear As Int32

ShowCalColors_Start:

        On Error GoTo ShowCalColors_Error

        '=== clear them ===
        myClearAllColors()

        '=== set the day colors if getting any ===
        If Not mDayColors Is Nothing Then
            If mDayColors.Count > 0 Then
                For Each aColorDate As DorvaZa.CalColorDate.ColorDateItem In mDayColors
                    Dim dColorDate As DateTime = aColorDate.ColorDate
                    lYear = dColorDate.Year
                    lMonth = dColorDate.Month
                    lDay = dColorDate.Day
                    ' Items outside the selected year are skipped, such as the extra next Jan 1
                    ' that LoadYear requests.
                    If lYear = mlSelectedYear Then
                        mySetCalColor2(lMonth, lDay, aColorDate.ColorBack)
                    End If
                Next
            End If
        End If

ShowCalColors_SetColors:

        On Error Resume Next
        myRefreshAllCals()
        Exit Function

ShowCalColors_Error:
        ' Painting stops at the first error, but the calendars are still refreshed so the colors
        ' already set are shown.
        ShowCalColors = -49 'CalColorsUnknown

        Resume ShowCalColors_SetColors

    End Function

    ''' <summary>
    ''' Sends a color to the calendar for month 1 to 12. Any other month value matches no case and
    ''' is ignored.
    ''' </summary>
    Private Sub mySetCalColor2(ByVal lMonth As Int32, ByVal lDay As Int32, ByVal lColorBack As Int32)

        '== by MONTH, this sets the DAY color ==
        On Error Resume Next
        Select Case lMonth
            Case 1 : mySetCalColor(Cal1, lDay, lColorBack)
            Case 2 : mySetCalColor(Cal2, lDay, lColorBack)
            Case 3 : mySetCalColor(Cal3, lDay, lColorBack)
            Case 4 : mySetCalColor(Cal4, lDay, lColorBack)
            Case 5 : mySetCalColor(Cal5, lDay, lColorBack)
            Case 6 : mySetCalColor(Cal6, lDay, lColorBack)
            Case 7 : mySetCalColor(Cal7, lDay, lColorBack)
            Case 8 : mySetCalColor(Cal8, lDay, lColorBack)
            Case 9 : mySetCalColor(Cal9, lDay, lColorBack)
            Case 10 : mySetCalColor(Cal10, lDay, lColorBack)
            Case 11 : mySetCalColor(Cal11, lDay, lColorBack)
            Case 12 : mySetCalColor(Cal12, lDay, lColorBack)
        End Select

    End Sub

    ''' <summary>
    ''' A day holds up to two colors. The first item for a day fills DayColor and the second fills
    ''' DayColor2. The third and any later items only set DayTagColor to a fixed value. For example,
    ''' three colors on March 5 fill DayColor, then DayColor2, then the tag.
    ''' </summary>
    Private Sub mySetCalColor(ByRef uCal As rbCalendar4, ByVal lDay As Int32, ByVal lColorBack As Int32)
        '== by DAY IndexKey, this sets the actual calendar day color ==
        On Error Resume Next
        With uCal
            If .IsDayColorSet(lDay) = False Then
                .DayColor(lDay) = lColorBack
            ElseIf .IsDayColor2Set(lDay) = False Then
                .DayColor2(lDay) = lColorBack
            Else
                .DayTagColor(lDay) = 4210752
            End If
        End With
    End Sub


    ''' <summary>
    ''' All twelve click handlers are identical apart from the calendar they read, and each passes
    ''' that calendar's FocusDate to ClickDate.
    ''' </summary>
    Private Sub Cal1_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Cal1.Click
        On Error Resume Next
        RaiseEvent ClickDate(Me, New ClickDateEventArgs(Cal1.FocusDate))
    End Sub

    Private Sub Cal2_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Cal2.Click
        On Error Resume Next
        RaiseEvent ClickDate(Me, New ClickDateEventArgs(Cal2.FocusDate))
    End Sub

    Private Sub Cal3_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Cal3.Click
        On Error Resume Next
        RaiseEvent ClickDate(Me, New ClickDateEventArgs(Cal3.FocusDate))
    End Sub

    Private Sub Cal4_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Cal4.Click
        On Error Resume Next
        RaiseEvent ClickDate(Me, New ClickDateEventArgs(Cal4.FocusDate))
    End Sub

    Private Sub Cal5_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Cal5.Click
        On Error Resume Next
        RaiseEvent ClickDate(Me, New ClickDateEventArgs(Cal5.FocusDate))
    End Sub

    Private Sub Cal6_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Cal6.Click
        On Error Resume Next
        RaiseEvent ClickDate(Me, New ClickDateEventArgs(Cal6.FocusDate))
    End Sub

    Private Sub Cal7_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Cal7.Click
        On Error Resume Next
        RaiseEvent ClickDate(Me, New ClickDateEventArgs(Cal7.FocusDate))
    End Sub

    Private Sub Cal8_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Cal8.Click
        On Error Resume Next
        RaiseEvent ClickDate(Me, New ClickDateEventArgs(Cal8.FocusDate))
    End Sub

    Private Sub Cal9_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Cal9.Click
        On Error Resume Next
        RaiseEvent ClickDate(Me, New ClickDateEventArgs(Cal9.FocusDate))
    End Sub

    Private Sub Cal10_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Cal10.Click
        On Error Resume Next
        RaiseEvent ClickDate(Me, New ClickDateEventArgs(Cal10.FocusDate))
    End Sub

    Private Sub Cal11_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Cal11.Click
        On Error Resume Next
        RaiseEvent ClickDate(Me, New ClickDateEventArgs(Cal11.FocusDate))
    End Sub

    Private Sub Cal12_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Cal12.Click
        On Error Resume Next
        RaiseEvent ClickDate(Me, New ClickDateEventArgs(Cal12.FocusDate))
    End Sub

    ''' <summary>
    ''' The return code is ignored, so a failure here raises no event and is visible only through
    ''' ErrorDescription. The button is disabled once the target year would fall before 1900.
    ''' </summary>
    Private Sub cmdBack1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack1.Click
        '==========================================================
        'PURP: This procedure displays the previous year
        '==========================================================
        On Error Resume Next
        SelectYear(mlSelectedYear - 1, False)
    End Sub

    Private Sub cmdBack2_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack2.Click
        '==========================================================
        'PURP: This procedure displays 2 years before current
        '==========================================================
        On Error Resume Next
        SelectYear(mlSelectedYear - 2, False)
    End Sub

    Private Sub cmdNext1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext1.Click
        '==========================================================
        'PURP: This procedure displays the next year
        '==========================================================

        On Error Resume Next
        SelectYear(mlSelectedYear + 1, False)
    End Sub

    Private Sub cmdNext2_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext2.Click
        '==========================================================
        'PURP: This procedure displays the year after next
        '==========================================================

        On Error Resume Next
        SelectYear(mlSelectedYear + 2, False)
    End Sub


    ''' <summary>
    ''' Toggles the year list. The list is filled once with the 200 years from 1900 to 2099, so
    ''' index = year - 1900; for example, 2024 is index 124. The index is set while the list is
    ''' still hidden, so lstYear_SelectedIndexChanged ignores that change and no reload happens just
    ''' from opening the list.
    ''' </summary>
    Private Sub cmdYear_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles cmdYear.Click
        '=============================================================
        'PURP: This procedure opens an array of years to choose from
        '=============================================================

        Dim lCounter As Int32

        On Error Resume Next
        If lstYear.Visible Then
            lstYear.Visible = False
        Else
            With lstYear
                If .Items.Count = 0 Then
                    For lCounter = 1900 To 2099
                        .Items.Add(lCounter.ToString)
                    Next
                End If
                .SelectedIndex = mlSelectedYear - 1900
                .Visible = True
                .BringToFront()
                .Focus()
            End With
        End If

    End Sub

    ''' <summary>
    ''' Lays out the top row and the month grid from the client size. With a width of 800 and five
    ''' 60-wide year buttons, cmdLeft gets (800 - 300) \ 2 - 6 = 244, the buttons span 250 to 550,
    ''' and cmdRight gets 800 - 6 - 550 = 244.
    ''' </summary>
    Private Sub PositionYear()
        '=============================================================
        'PURP: Cals will be positioned to fill the screen
        '=============================================================
        Dim lCal As Int32
        Dim lLeft As Int32
        Dim lTop As Int32
        Dim lCalWidth As Int32
        Dim lCalHeight As Int32
        Dim lTopPanels As Int32
        Const YLargeBdr As Int32 = 6
        Const YSmallBdr As Int32 = 4

        On Error Resume Next

        lTop = 0
        lLeft = YLargeBdr
        lCalWidth = ((myScaleWidth() - cmdBack2.Width - cmdBack1.Width - cmdNext2.Width - cmdNext1.Width - cmdYear.Width) \ 2) - lLeft
        cmdLeft.SetBounds(lLeft, lTop, lCalWidth, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)
        lLeft = lLeft + lCalWidth
        cmdBack2.SetBounds(lLeft, lTop, 0, 0, BoundsSpecified.Location)
        lLeft = lLeft + cmdBack2.Width
        cmdBack1.SetBounds(lLeft, lTop, 0, 0, BoundsSpecified.Location)
        lLeft = lLeft + cmdBack1.Width
        cmdYear.SetBounds(lLeft, lTop, 0, 0, BoundsSpecified.Location)
        lLeft = lLeft + cmdYear.Width
        cmdNext1.SetBounds(lLeft, lTop, 0, 0, BoundsSpecified.Location)
        lLeft = lLeft + cmdNext1.Width
        cmdNext2.SetBounds(lLeft, lTop, 0, 0, BoundsSpecified.Location)
        lLeft = lLeft + cmdNext2.Width
        ' cmdRight takes whatever width is left after the buttons, so integer rounding in the
        ' first half leaves no gap at the right edge.
        lCalWidth = myScaleWidth() - YLargeBdr - lLeft
        cmdRight.SetBounds(lLeft, lTop, lCalWidth, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)
        cmdLeft.Refresh()
        cmdRight.Refresh()
        ' Only the list's Left is aligned with the year button; its Top is not changed here.
        lstYear.Left = cmdYear.Left
        lTopPanels = cmdYear.Top + cmdYear.Height

        ' Four columns share the width after five 6-pixel gaps, and three rows share the height
        ' below the buttons after four 4-pixel gaps. At a width of 800, each calendar is (800 -
        ' 30) \ 4 = 192 wide.
        lCalWidth = (myScaleWidth() - (YLargeBdr * 5)) \ 4
        lCalHeight = (myScaleHeight() - lTopPanels - (YSmallBdr * 4)) \ 3

        '========================================
        mySetAllCalVisible(False)

        '=== setup initial values ===
        lTop = lTopPanels - lCalHeight
        '=== position the calendars ===
        For lCal = 0 To 11
            ' At cells 0, 4 and 8, the left edge resets and top moves down one row. Because lTop
            ' starts one row height above lTopPanels, the first row lands at lTopPanels + 4.
            If (lCal Mod 4) = 0 Then
                lLeft = YLargeBdr
                lTop = lTop + lCalHeight + YSmallBdr
            End If
            ' position them
            Select Case lCal + 1
                Case 1 : Cal1.SetBounds(lLeft, lTop, lCalWidth, lCalHeight)
                Case 2 : Cal2.SetBounds(lLeft, lTop, lCalWidth, lCalHeight)
                Case 3 : Cal3.SetBounds(lLeft, lTop, lCalWidth, lCalHeight)
                Case 4 : Cal4.SetBounds(lLeft, lTop, lCalWidth, lCalHeight)
                Case 5 : Cal5.SetBounds(lLeft, lTop, lCalWidth, lCalHeight)
                Case 6 : Cal6.SetBounds(lLeft, lTop, lCalWidth, lCalHeight)
                Case 7 : Cal7.SetBounds(lLeft, lTop, lCalWidth, lCalHeight)
                Case 8 : Cal8.SetBounds(lLeft, lTop, lCalWidth, lCalHeight)
                Case 9 : Cal9.SetBounds(lLeft, lTop, lCalWidth, lCalHeight)
                Case 10 : Cal10.SetBounds(lLeft, lTop, lCalWidth, lCalHeight)
                Case 11 : Cal11.SetBounds(lLeft, lTop, lCalWidth, lCalHeight)
                Case 12 : Cal12.SetBounds(lLeft, lTop, lCalWidth, lCalHeight)
            End Select
            lLeft = lLeft + lCalWidth + YLargeBdr
        Next lCal

        ' The calendars are hidden while their bounds change and shown again once every one has
        ' been placed.
        mySetAllCalVisible(True)

    End Sub

    Private Sub mySetAllCalVisible(ByVal bVisible As Boolean)
        '=== Utility process to show/hide the read/write calendars ===
        On Error Resume Next

        Cal1.Visible = bVisible
        Cal2.Visible = bVisible
        Cal3.Visible = bVisible
        Cal4.Visible = bVisible
        Cal5.Visible = bVisible
        Cal6.Visible = bVisible
        Cal7.Visible = bVisible
        Cal8.Visible = bVisible
        Cal9.Visible = bVisible
        Cal10.Visible = bVisible
        Cal11.Visible = bVisible
        Cal12.Visible = bVisible

    End Sub

    ''' <summary>
    ''' Acts only while the list is open, so index changes made while it is hidden, including the
    ''' one in cmdYear_Click, do not load anything. The range check drops SelectedIndex -1, which
    ''' gives 1899. This is the only path that raises ErrorLoadingYear.
    ''' </summary>
    Private Sub lstYear_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstYear.SelectedIndexChanged
        '==============================================================
        'PURP: This procedure sets the new selected year from the
        'listbox
        '==============================================================

        Dim lChgdYear As Int32

        On Error Resume Next
        If lstYear.Visible Then
            lChgdYear = lstYear.SelectedIndex + 1900
            ' check range
            If lChgdYear < 1900 OrElse lChgdYear > 2099 Then Exit Sub
            Dim lRet As Int32 = SelectYear(lChgdYear, False)
            If lRet <> 0 Then
                RaiseEvent ErrorLoadingYear(Me, New ErrorLoadingYearEventArgs("Unable to load the year." & vbCrLf & ErrorDescription))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the current year and each month's range, but loads no colors, sets no button captions
    ''' and leaves msShowUid empty. The host must call LoadYear and then ShowYear before the control
    ''' shows data.
    ''' </summary>
    Private Sub UserControl_Initialize()
        '========================================================
        'Initial entry point
        On Error Resume Next

        mlSelectedYear = Now.Year
        mySetCalRange(Cal1, mlSelectedYear, 1)
        mySetCalRange(Cal2, mlSelectedYear, 2)
        mySetCalRange(Cal3, mlSelectedYear, 3)
        mySetCalRange(Cal4, mlSelectedYear, 4)
        mySetCalRange(Cal5, mlSelectedYear, 5)
        mySetCalRange(Cal6, mlSelectedYear, 6)
        mySetCalRange(Cal7, mlSelectedYear, 7)
        mySetCalRange(Cal8, mlSelectedYear, 8)
        mySetCalRange(Cal9, mlSelectedYear, 9)
        mySetCalRange(Cal10, mlSelectedYear, 10)
        mySetCalRange(Cal11, mlSelectedYear, 11)
        mySetCalRange(Cal12, mlSelectedYear, 12)
    End Sub

#End Region

#Region "E. Window Events"

    ''' <summary>
    ''' Every resize lays out the whole grid again.
    ''' </summary>
    Private Sub rbCalYear_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        '==============================================================
        'PURP: This event procedure resets the positioning of the years
        '==============================================================

        PositionYear()

    End Sub

#End Region
End Class
End Namespace
