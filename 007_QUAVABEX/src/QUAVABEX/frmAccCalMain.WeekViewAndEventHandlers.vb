' Renders the calendar's day, column and week views into embedded web browser controls and handles
' the main form's events. The day and column views format per-user day data held in mViewDay,
' while the week view needs LoadWeek2 to fetch seven days from the API into mViewWeek before
' ShowWeek can format them. A clock timer calls CheckForReloadData, which validates the session
' and reloads once mdLastLoadData_Date is older than the timeout; user date changes push that
' stamp forward. Column-view choices go from a dialog through the MRU helpers into msShowUids and
' mlShowUidCount, and then RedisplayAll lays out the table and LoadData refreshes. Most routines
' trap errors and return 0 on success or a negative code.
Imports System.IO
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports System.Windows.Forms
Imports System.Threading
Imports QUAVABEX
Imports QUAVABEX.CalCache20
Imports QUAVABEX.CoreCache20
Imports QUAVABEX.SQLite
Imports QUAVABEX.SQueal
Imports Microsoft.Win32.SystemEvents

Namespace QUAVABEX
Partial Public Class frmAccCalMain
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "Week routines"

    ''' <summary>
    ''' Fills the two halves of the day view for the shown user at lIndex. One formatter is reused:
    ''' it is set up for appointments and written to rbWebAppt, then set up again for tasks and
    ''' written to rbWebTask. AssignedToUid must be set before either setup call. Both browsers are
    ''' written even when one half is hidden, because RedisplayAll collapses the hidden panel.
    ''' Returns 0, or -4 if any step raises.
    ''' </summary>
    Private Function myShowDay2(Optional ByVal lIndex As Integer = 0) As Integer
        On Error GoTo LocalError

        Dim lRc As Integer
        Dim sHtml As String = ""


        Dim oFormat02 As New QUAVABEX.CalHtml.CalHtmlFormat
        oFormat02.AssignedToUid = msShowUids(lIndex)

        If mbHideDayTasks Then
            oFormat02.ShowTasks = False
            oFormat02.SetupDayViewApptsOnly(gCalUserSettings)
        Else
            oFormat02.SetupDayViewAppts(gCalUserSettings)
        End If

        sHtml = oFormat02.FormatDay(mViewDay(lIndex))
        rbWebAppt.WriteWebBrowser(sHtml)

        ' A day counts as past only when its date is strictly before today. Viewing yesterday
        ' gives True, and viewing today gives False. The flag goes to the task setup call.
        Dim bIsPastDate As Boolean
        bIsPastDate = (mViewDay(lIndex).ViewDate.Date < Date.Now.Date)


        If mbHideDayAppts Then
            oFormat02.SetupDayViewTasksOnly(gCalUserSettings, bIsPastDate)
        Else
            oFormat02.SetupDayViewTasks(gCalUserSettings, bIsPastDate)
        End If

        ' The extra past-done and future-not-done task ranges are set only when the viewed day is
        ' today. A setting that is on but has a count of 0 is treated the same as off. For
        ' example, with days-back on and a count of 3, ShowPastDoneTaskDayCount becomes 3.
        Dim bIsToday As Boolean
        bIsToday = (mViewDay(lIndex).ViewDate.Date = Date.Now.Date)
        If bIsToday Then
            If gCalUserSettings.ShowTodayTaskDaysBack AndAlso gCalUserSettings.TodayTaskDaysBackCount > 0 Then
                oFormat02.ShowPastDoneTasks = True
                oFormat02.ShowPastDoneTaskDayCount = gCalUserSettings.TodayTaskDaysBackCount
            Else
                oFormat02.ShowPastDoneTasks = False
                oFormat02.ShowPastDoneTaskDayCount = 0
            End If
            If gCalUserSettings.ShowTodayTaskDaysAhead AndAlso gCalUserSettings.TodayTaskDaysAheadCount > 0 Then
                oFormat02.ShowFutureNotDoneTasks = True
                oFormat02.ShowFutureNotDoneTaskDayCount = gCalUserSettings.TodayTaskDaysAheadCount
            Else
                oFormat02.ShowFutureNotDoneTasks = False
                oFormat02.ShowFutureNotDoneTaskDayCount = 0
            End If
        End If

        ' Formats the same day a second time, now with the task setup, so the task browser gets
        ' its own HTML.
        sHtml = oFormat02.FormatDay(mViewDay(lIndex))
        rbWebTask.WriteWebBrowser(sHtml)

LocalExit:
        On Error Resume Next
        myShowDay2 = lRc
        Exit Function

LocalError:
        lRc = -4
        Resume LocalExit
        Resume

    End Function



    ''' <summary>
    ''' Redraws column views. An lIndex of 0 or more redraws only that column. The default of -1
    ''' redraws columns 0 through ShowUidCount()-1. Each column traps its own errors, so one failing
    ''' column does not stop the others. The result is the last nonzero code seen: returns of 0, -4,
    ''' 0 give -4. If every column succeeds, the result is 0.
    ''' </summary>
    Private Function myShowColumns(Optional ByVal lIndex As Integer = -1) As Integer
        On Error GoTo LocalError

        Dim lRc As Integer
        Dim lRc2 As Integer

        Dim lStartIndex As Integer
        Dim lEndIndex As Integer
        If lIndex >= 0 Then
            lStartIndex = lIndex
            lEndIndex = lIndex
        Else
            lStartIndex = 0
            lEndIndex = ShowUidCount() - 1
        End If
        Dim i As Integer
        For i = lStartIndex To lEndIndex
            lRc2 = myShowColumnDay(i)
            If lRc2 <> 0 Then lRc = lRc2
        Next i

LocalExit:
        On Error Resume Next
        myShowColumns = lRc
        Exit Function

LocalError:
        lRc = -6
        Resume LocalExit
        Resume

    End Function

    ''' <summary>
    ''' Formats one user's day for the column view. The column index goes to SetupColumnView so it
    ''' can style that column. Only indexes 0 to 3 have a browser control. For any other index the
    ''' HTML is built but not written anywhere, and the function still returns 0.
    ''' </summary>
    Private Function myShowColumnDay(Optional ByVal lIndex As Integer = 0) As Integer
        On Error GoTo LocalError

        Dim lRc As Integer
        Dim sHtml As String = ""

        Dim oFormat02 As New QUAVABEX.CalHtml.CalHtmlFormat
        oFormat02.AssignedToUid = msShowUids(lIndex)

        Dim bIsPastDate As Boolean
        bIsPastDate = (mViewDay(lIndex).ViewDate.Date < Date.Now.Date)

        oFormat02.SetupColumnView(gCalUserSettings, bIsPastDate, lIndex)
        sHtml = oFormat02.FormatDay(mViewDay(lIndex))


        Select Case lIndex
            Case 0
                rbWebColumn0.WriteWebBrowser(sHtml)

            Case 1
                rbWebColumn1.WriteWebBrowser(sHtml)

            Case 2
                rbWebColumn2.WriteWebBrowser(sHtml)

            Case 3
                rbWebColumn3.WriteWebBrowser(sHtml)
        End Select

LocalExit:
        On Error Resume Next
        myShowColumnDay = lRc
        Exit Function

LocalError:
        lRc = -4
        Resume LocalExit
        Resume

    End Function

    ''' <summary>
    ''' Fetches the seven days starting on the Monday on or before dDate into mViewWeek. The request
    ''' uses the current default user and that user's category filter. A nonzero API result is
    ''' turned into an exception, so the On Error handler fills sError and returns -4, and mViewWeek
    ''' keeps its previous value. The week always starts on Monday here, whatever the StartOnMonday
    ''' user setting says.
    ''' </summary>
    Private Function LoadWeek2(ByVal dDate As Date, ByVal sByUid As String, ByRef sError As String) As Integer
        On Error GoTo LocalError
        Dim lRc As Integer
        Dim dtStart As Date

        sError = ""

        'find start of week
        dtStart = dDate.Date
        ' Steps back one day at a time until the date is a Monday. A Thursday goes back 3 days and
        ' a Sunday goes back 6. A Monday is kept as it is.
        While dtStart.DayOfWeek <> DayOfWeek.Monday
            dtStart = dtStart.AddDays(-1)
        End While

        Dim req2 As New DorvaZa.CalView.DaysRequest
        With req2
            .aid = ApiCredentials.gApiAid
            .sid = ApiCredentials.gApiSid
            .tzid = TimeZoneInfo.Local.Id
            .AssignedToUid = Me.DefaultShowUid
            .ViewDate = DorvaZa.ApiDateHelper.NoTimezoneDateOnly(dtStart)
            ' ShowWeek and bNeedToReload read exactly Days(0) through Days(6), so this count must
            ' stay at 7.
            .TotalDays = 7
            .TodayDate = DorvaZa.ApiDateHelper.NoTimezoneDateOnly(Date.Now)
            .GetDayColors = True
            .GetAppts = True
            .GetTasks = True
            .GetItemIsDeleted = False
            .GetItemAssignedByMe = True
            .GetItemContactLinks = Not gFeatureStatus.IsCalContactDisabled
            .GetItemCatLinks = Not gFeatureStatus.IsCalCatDisabled
            .GetItemReminders = Not gFeatureStatus.IsReminderDisabled
            .InsertSchedule = False
            .FilterByCalCatIDs = msShowCatID(Me.DefaultShowIndex)
        End With

        ' DoAction returns 0 on success. On failure the message comes from HttpError, and on
        ' success ResultObject holds the parsed week.
        Dim req2Api As New OaApiClient.CalView.Days(ApiHttpClient.gApiHttpClient)
        Dim res2 As Integer = req2Api.DoAction(req2)
        If res2 <> 0 Then
            Throw New Exception(req2Api.HttpError.Message)
        End If
        mViewWeek = req2Api.ResultObject

LocalExit:
        On Error Resume Next
        LoadWeek2 = lRc
        Exit Function

LocalError:
        sError = Err.Description
        lRc = -4
        Resume LocalExit
        Resume

    End Function


    ''' <summary>
    ''' Writes each of the seven loaded days in mViewWeek into its own week browser, rbWebWeek0
    ''' through rbWebWeek6. LoadWeek2 must have filled mViewWeek first. If it is Nothing, or holds
    ''' fewer than seven days, the error handler returns -4 and the remaining browsers keep their
    ''' old content.
    ''' </summary>
    Private Function ShowWeek() As Integer
        On Error GoTo LocalError

        Dim lRc As Integer
        Dim sHtml As String
        Dim lLocalDefaultIndex As Integer
        lLocalDefaultIndex = DefaultShowIndex()

        Dim oFormat014 As New CalHtml.CalHtmlFormat
        oFormat014.AssignedToUid = msShowUids(lLocalDefaultIndex) 'takes effect in setupweekview and format

        For i = 0 To 6

            ' The week setup is applied again on every pass, so each day is formatted from the
            ' same settings with the default user's uid.
            oFormat014.SetupWeekView(gCalUserSettings)
            sHtml = oFormat014.FormatDay(mViewWeek.Days(i))

            Select Case i
                Case 0
                    rbWebWeek0.WriteWebBrowser(sHtml)
                Case 1
                    rbWebWeek1.WriteWebBrowser(sHtml)
                Case 2
                    rbWebWeek2.WriteWebBrowser(sHtml)
                Case 3
                    rbWebWeek3.WriteWebBrowser(sHtml)
                Case 4
                    rbWebWeek4.WriteWebBrowser(sHtml)
                Case 5
                    rbWebWeek5.WriteWebBrowser(sHtml)
                Case 6
                    rbWebWeek6.WriteWebBrowser(sHtml)
            End Select
        Next i

LocalExit:
        On Error Resume Next
        ShowWeek = lRc
        Exit Function

LocalError:
        lRc = -4
        Resume LocalExit
        Resume

    End Function
    ''' <summary>
    ''' Decides whether data must be fetched again before dDate can be shown in the current mode.
    ''' Week mode reloads unless dDate falls on one of the seven loaded days. Month mode reloads
    ''' when the year or month differs from the month control, and year mode reloads when the year
    ''' differs from the year control. Day and column modes reload when any shown user's day is
    ''' missing or is on another date.
    ''' </summary>
    Private Function bNeedToReload(ByVal dDate As Date) As Boolean
        On Error Resume Next
        Dim bRc As Boolean
        Dim dTempDate As Date
        Dim i As Integer
        bRc = False
        Select Case mShowMode
            Case mcShow_Week
                bRc = True
                ' Example: if the loaded week runs from Monday the 3rd to Sunday the 9th, a dDate
                ' of the 9th matches Days(6) and gives False. A dDate of the 10th matches nothing
                ' and stays True. With no week loaded the result stays True.
                If Not mViewWeek Is Nothing Then
                    dTempDate = dDate.Date
                    For i = 0 To 6
                        If mViewWeek.Days(i).ViewDate.Date = dTempDate Then
                            bRc = False
                            Exit For
                        End If
                    Next i
                End If
            Case mcShow_Month
                If rbCalMonth1.SelectedYear <> dDate.Year OrElse _
                    rbCalMonth1.SelectedMonth <> dDate.Month Then
                    bRc = True
                End If
            Case mcShow_Year
                If rbCalYear1.SelectedYear <> dDate.Year Then
                    bRc = True
                End If
            Case Else

                For i = 0 To ShowUidCount() - 1
                    'need to check each uid because may just be login info-not own date
                    If mViewDay(i) Is Nothing Then
                        bRc = True
                        Exit For
                    Else
                        ' This compares against dDate as passed in. Only the loaded day's ViewDate
                        ' is cut to its date part here.
                        If mViewDay(i).ViewDate.Date <> dDate Then
                            bRc = True
                            Exit For
                        End If
                    End If
                Next i

        End Select

        bNeedToReload = bRc
    End Function





    ''' <summary>
    ''' Builds the window caption from the product name, the trimmed app title and the current
    ''' user's name. Blank parts are left out along with their separators, so with no app title and
    ''' no name the caption is just the product name.
    ''' </summary>
    Public Sub SetTitleBar()
        On Error Resume Next

        Dim sTitleBar As String
        Dim sAppTitle As String
        Dim sUserName As String
        sTitleBar = My.Application.Info.ProductName
        ' Example result: "Product - AppTitle     [First Last - Account]". The account part is
        ' added only for the QUAVABEX user type.
        sAppTitle = gCurrentUser.AppTitle.Trim
        If Not String.IsNullOrWhiteSpace(sAppTitle) Then
            sTitleBar = sTitleBar & " - " & sAppTitle
        End If

        sUserName = gCurrentUser.GetFirstLast()
        If Not String.IsNullOrWhiteSpace(sUserName) Then
            If gCurrentUser.IsUserType_QUAVABEX Then
                sUserName = sUserName & " - " & gCurrentUser.AccountNameNoQuavabex
            End If
            sTitleBar = sTitleBar & "     [" & sUserName & "]"
        End If


        Me.Text = sTitleBar
    End Sub


#End Region

#Region "Event handlers"


    ''' <summary>
    ''' Handles a drag dropped on the calendar control. Only drops that land on a date are acted on.
    ''' If the dragged text does not parse, the command stays empty and nothing happens. Dates
    ''' before calTrio.MinYear are ignored. A valid drop is passed to DropOnDate along with the copy
    ''' flag. Any error raised becomes a message box shown on the way out.
    ''' </summary>
    Private Sub calTrio_Dropped(Sender As Object, e As DragEventArgs, sDroppedData As String, bIsCopy As Boolean, bIsDroppedOnDate As Boolean, dDroppedOnDate As Date) Handles calTrio.Dropped
        On Error GoTo LocalError
        Dim sError As String = ""

        If bIsDroppedOnDate Then
            Dim sCommandText As String = ""
            Dim sEntryID As String = ""
            Dim sDataID As String = ""
            Dim sParam As String = ""
            Dim sOwnerUid As String = ""

            Dim oDragItem As New AccDragItem
            With oDragItem
                If .ParseDragItemText(sDroppedData) Then
                    sCommandText = .DragItemCommand
                    sEntryID = .DragItemEntryID
                    sDataID = .DragItemDataID
                    sParam = .DragItemParam
                    sOwnerUid = .DragItemOwnerUid
                End If
            End With
            If sCommandText.Length > 0 AndAlso dDroppedOnDate.Year >= calTrio.MinYear Then
                FrmAccCalMainModDragDrop.DropOnDate(Me, sCommandText, sEntryID, sDataID, sParam, sOwnerUid, dDroppedOnDate, bIsCopy)
            End If
        End If

LocalExit:
        On Error Resume Next
        If sError.Length > 0 Then
            Call mMainCal2.oaMsgBox(Me, sError)
        End If
        Exit Sub
LocalError:
        sError = "Unexpected error during drag-and-drop to appointment:" & Environment.NewLine & Err.Description
        Resume LocalExit
        Resume
    End Sub

    ''' <summary>
    ''' CheckForReloadData measures the timeout from mdLastLoadData_Date. Moving the stamp to now
    ''' each time the user changes the shown date means the timed reload waits until browsing has
    ''' been idle for the full timeout.
    ''' </summary>
    Private Sub calTrio_ShowCalChanged(Sender As Object, e As EventArgs) Handles calTrio.ShowCalChanged
        'call if show month, year, or week and user selects a new date

        On Error Resume Next

        If mbFormIsSetup Then
            'if form is active, reset the last load date to delay the reload of data
            mdLastLoadData_Date = Now()
        End If
    End Sub

    ''' <summary>
    ''' Switches which shown user is the default, then reloads. The Visible and Enabled checks let
    ''' code change the list without a reload: myGotoColumnView disables the combo while it fills
    ''' it. The index comparison skips a reload when the same user is chosen again. The cmdColumn
    ''' buttons reach this handler by setting SelectedIndex.
    ''' </summary>
    Private Sub cboDefault_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDefault.SelectedIndexChanged
        On Error GoTo LocalError

        Dim lRc As Integer

        If Me.Visible Then
            If cboDefault.Enabled Then
                If mlDefaultShowIndex <> cboDefault.SelectedIndex Then
                    mlDefaultShowIndex = cboDefault.SelectedIndex
                    RefreshCategoryText()
                    lRc = LoadData(calTrio.FocusDate, False, False, True, False, False, True, False, True, False, False, False, False)
                End If
            End If
        End If

' If a reload fails while the form is not yet visible, the form is hidden instead of showing an
' error. When the form is visible, a failure was already reported by the error handler, which also
' sets the code to -5.
LocalExit:
        On Error Resume Next
        'For errors loading initially-do not show an error or the form
        If lRc <> 0 AndAlso Not Me.Visible Then
            Me.Hide()
        End If
        Exit Sub
LocalError:
        Call mMainCal2.oaMsgBox(Me, "Unable to display the user actions." & Environment.NewLine & Err.Description)
        lRc = -5
        Resume LocalExit
        Resume

    End Sub

    ''' <summary>
    ''' Stops the timer while it works, so a slow reload cannot overlap the next tick. The timer is
    ''' re-armed at the end. Only a negative code from CheckForReloadData forces the short interval,
    ''' so a failed session check is retried on the next second.
    ''' </summary>
    Private Sub ClkTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClkTimer.Tick
        Try
            ClkTimer.Enabled = False

            Dim lInterval As Integer
            ' At seconds 1 to 58 the timer ticks again in one second. At second 0 or 59 it waits a
            ' full minute. At 12:00:30 it ticks every second until about 12:00:59, and after that
            ' it fires about once a minute near the minute boundary.
            If Now.Second > 0 AndAlso Now.Second < 59 Then
                lInterval = 1000
            Else
                lInterval = 60000
            End If
            Dim lRc As Integer
            lRc = CheckForReloadData()
            If lRc < 0 Then
                If lInterval > 1000 Then
                    lInterval = 1000
                End If
            End If
            ClkTimer.Interval = lInterval
            ClkTimer.Enabled = True
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Decides whether the timed reload is due and performs it. Returns 0 when nothing was checked.
    ''' Otherwise it returns the code from ApiSession.Validate, where 0 means the session is valid
    ''' and a negative value means the check failed.
    ''' </summary>
    Private Function CheckForReloadData() As Integer
        On Error Resume Next
        Dim lRc As Integer
        Dim bError As Boolean
        Dim bSessionOk As Boolean

        ' An unset Date has year 1, which falls below 2021, so the first tick only stamps the
        ' time. A stamp later than now, for example after the clock was moved back, is also reset
        ' rather than compared.
        If mdLastLoadData_Date.Year < 2021 OrElse mdLastLoadData_Date > Now() Then
            'do not need to refresh if not yet loaded or if date is in an impossible future (time changed)
            mdLastLoadData_Date = Now()

        Else
            Dim lDiff As Long
            lDiff = DateDiff(DateInterval.Minute, mdLastLoadData_Date, Now())

            Dim lMinDiff As Long

            lMinDiff = mcLastLoadData_TimeOut

            ' Example: if the timeout were 10 minutes and the stamp is 12 minutes old, then 12 >=
            ' 10 triggers the check. At 9 minutes nothing happens.
            If lDiff >= lMinDiff Then
                'check the login to see if the session info is valid for the next call.
                If Not IsAppStatusBusy Then
                    Dim sError As String = Nothing
                    lRc = ApiSession.Validate(sError)
                    bSessionOk = (lRc = 0)
                    bError = (lRc < 0)
                End If

                ' The stamp is reset after a valid session, after a positive result, or when
                ' validation was skipped because the app was busy. Only a failed check leaves it
                ' old, so the next tick retries. Data is reloaded only when the session is valid.
                If Not bError Then

                    'if the session check did not fail, reset the time.
                    mdLastLoadData_Date = Now()
                End If
                If bSessionOk Then
                    LoadData(calTrio.FocusDate, True, True, True, True, False, False, False, False, True, True, True, True)
                End If
            End If
        End If

        CheckForReloadData = lRc
    End Function

    ''' <summary>
    ''' If cboDefault has fewer items than the index, the assignment raises and the error is
    ''' ignored. Setting the index that is already selected raises no change event, so nothing
    ''' reloads.
    ''' </summary>
    Private Sub cmdColumn0_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdColumn0.Click
        On Error Resume Next
        ' Set the current user column to column0, by triggering the default user dropdown change
        Me.cboDefault.SelectedIndex = 0
    End Sub

    Private Sub cmdColumn1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdColumn1.Click
        On Error Resume Next
        ' Set the current user column to column1, by triggering the default user dropdown change
        Me.cboDefault.SelectedIndex = 1
    End Sub

    Private Sub cmdColumn2_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdColumn2.Click
        On Error Resume Next
        ' Set the current user column to column2, by triggering the default user dropdown change
        Me.cboDefault.SelectedIndex = 2
    End Sub

    Private Sub cmdColumn3_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdColumn3.Click
        On Error Resume Next
        ' Set the current user column to column3, by triggering the default user dropdown change
        Me.cboDefault.SelectedIndex = 3
    End Sub


    Private Sub cmdMultiCals_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmdMultiCals.Click
        On Error Resume Next
        myGotoColumnView()
    End Sub
    ''' <summary>
    ''' Reads up to the first ShowColumnMRUMax saved column users, capped at 4, into
    ''' sMRUShowColumnUids, which must hold at least 4 slots. Entries that are not valid GUIDs
    ''' become empty strings but keep their slot. The count is the number of valid entries, capped
    ''' at ShowColumnMRUUserCount.
    ''' </summary>
    Private Sub CopyIntoMRUColumns(ByRef lMRUShowColumnUidCount As Integer, ByRef sMRUShowColumnUids() As String)
        'copy from user settings into MRU array up to max
        'all variables allocated as strings must be set with a value
        On Error Resume Next
        lMRUShowColumnUidCount = 0
        Dim lNewCount As Integer
        Dim lTotalCount As Integer
        lNewCount = 0


        With gCalUserSettings
            lTotalCount = .ShowColumnMRUMax
            If lTotalCount > 4 Then lTotalCount = 4
            For i = 0 To lTotalCount - 1
                If AccGuidHelper.IsValidGuid(.ShowColumnMRUUserID(i), "B") Then
                    sMRUShowColumnUids(i) = .ShowColumnMRUUserID(i)
                    lNewCount = lNewCount + 1
                Else
                    sMRUShowColumnUids(i) = ""
                End If
            Next i
            ' Example: with Max 4, entries that are valid, invalid, valid, valid, and a saved
            ' count of 2, lNewCount goes from 3 down to 2.
            If lNewCount > .ShowColumnMRUUserCount Then
                lNewCount = .ShowColumnMRUUserCount
            End If
        End With

        lMRUShowColumnUidCount = lNewCount

    End Sub

    ''' <summary>
    ''' Writes the first lMRUShowColumnUidCount uids back into the settings, capped at
    ''' ShowColumnMRUMax, and stores that count. Settings slots past the count keep their old
    ''' values.
    ''' </summary>
    Private Sub CopyFromMRUColumns(ByVal lMRUShowColumnUidCount As Integer, ByRef sMRUShowColumnUids() As String)
        'copy used items from array into user settings up to max
        On Error Resume Next
        With gCalUserSettings
            Dim lTotalCount As Integer
            lTotalCount = lMRUShowColumnUidCount
            If lTotalCount > .ShowColumnMRUMax Then
                lTotalCount = .ShowColumnMRUMax
            End If
            For i = 0 To lTotalCount - 1
                .ShowColumnMRUUserID(i) = sMRUShowColumnUids(i)
            Next i
            .ShowColumnMRUUserCount = lTotalCount

        End With
    End Sub
    ''' <summary>
    ''' Lets the user pick up to four calendars to show side by side, then switches to or refreshes
    ''' the column view. The four-slot arrays match the four column browsers and buttons. When there
    ''' is no more than one user to choose from, no dialog appears, and an open column view is
    ''' refreshed back to the day view. Returns the dialog's setup or read code, or 0.
    ''' </summary>
    Private Function myGotoColumnView() As Integer
        On Error GoTo LocalError
        Dim lRc As Integer
        Dim bNeedsRefresh As Boolean
        Dim bGoToColumnView As Boolean
        Dim lMRUShowColumnUidCount As Integer

        Dim sInfoMsg As String = ""

        Dim i As Integer
        Dim sRefIDs(3) As String
        Dim sUserNames(3) As String
        Dim sMRUShowColumnUids(3) As String
        Dim sFromSettingsRefIDs(3) As String

        Dim bBusyOnSaved As Boolean
        ' The previous busy state is saved here and restored at LocalExit on every path, including
        ' errors.
        bBusyOnSaved = mMainCal2.bCalBusyOn()

        'init array
        For i = 0 To 3
            sRefIDs(i) = ""
            sUserNames(i) = ""
            sMRUShowColumnUids(i) = ""
        Next i

        If cboUsers.Items.Count <= 1 Then
            If mShowMode = mcShow_Column Then
                bNeedsRefresh = True
            End If
        Else

            CopyIntoMRUColumns(lMRUShowColumnUidCount, sMRUShowColumnUids)

            ' With no valid saved MRU entries, the dialog is seeded with the first shown user so
            ' it opens with one column.
            If lMRUShowColumnUidCount <= 0 Then
                lMRUShowColumnUidCount = 1
                sMRUShowColumnUids(0) = msShowUids(0)
            End If
            Using oFrm11 As New frmShowMultiCals

                With oFrm11
                    Dim lShowUidCount2 As Integer

                    lRc = .SetupForm(lMRUShowColumnUidCount, sMRUShowColumnUids)
                    If lRc <> 0 Then
                        sInfoMsg = "Unable to load the calendar options." & Environment.NewLine & .ErrorDescription
                    Else
                        Cursor.Current = Cursors.Default
                        .ShowDialog(Me)
                        ' GetValues fills the count, the uids and the display names. The names are
                        ' kept twice: once to fill cboDefault and once as the column button
                        ' captions.
                        If .GotoColumnView Then
                            lRc = .GetValues(lShowUidCount2, sRefIDs, sUserNames)
                            If lRc <> 0 Then
                                sInfoMsg = "Unable to get the selected values." & Environment.NewLine & .ErrorDescription
                            Else
                                lMRUShowColumnUidCount = lShowUidCount2

                                For i = 0 To lMRUShowColumnUidCount - 1
                                    sMRUShowColumnUids(i) = sRefIDs(i)
                                    sFromSettingsRefIDs(i) = sUserNames(i)
                                Next i
                                bGoToColumnView = True
                            End If
                        ' Choosing the day view in the dialog only matters when the column view is
                        ' open. bNeedsRefresh without bGoToColumnView then leads to
                        ' GotoDayViewAll.
                        ElseIf .GotoDayView And (mShowMode = mcShow_Column) Then
                            bNeedsRefresh = True
                        End If
                    End If
                End With
            End Using
            If bGoToColumnView Then

                If mShowMode <> mcShow_Column Then
                    mShowMode = mcShow_Column
                    bNeedsRefresh = True
                End If
                ' Marks a refresh when the mode, any uid or the count changed. If the user
                ' confirms the same columns, nothing is redrawn and the MRU is not saved again.
                For i = 0 To lMRUShowColumnUidCount - 1
                    If msShowUids(i) <> sMRUShowColumnUids(i) Then
                        bNeedsRefresh = True
                    End If
                    msShowUids(i) = sMRUShowColumnUids(i)
                Next i
                If mlShowUidCount <> lMRUShowColumnUidCount Then
                    mlShowUidCount = lMRUShowColumnUidCount
                    bNeedsRefresh = True
                End If
            End If
        End If
        If bNeedsRefresh Then

            If bGoToColumnView Then
                ' The combo is disabled while it is cleared and refilled, so
                ' cboDefault_SelectedIndexChanged ignores these changes. The default is reset to
                ' the first column directly.
                With cboDefault
                    .Enabled = False
                    .Items.Clear()
                    For i = 0 To mlShowUidCount - 1
                        .Items.Add(sUserNames(i))
                    Next i
                    .SelectedIndex = 0 'always set to the first user
                    mlDefaultShowIndex = 0
                    .Enabled = True
                End With
                For i = 0 To mlShowUidCount - 1
                    SetCmdColumnCaption(i, " " & sFromSettingsRefIDs(i))
                Next i
                ' Layout comes first so the browsers have their column widths. Then LoadData
                ' fetches the days, and the users list is synced to the first column's user. The
                ' chosen uids are saved as the MRU only on this path.
                RedisplayAll()
                LoadData(calTrio.FocusDate, True, True, True, True, False, False, False, False, False, False, False, False)
                UpdateUsersSelection()

                'keep this list in each MRU
                CopyFromMRUColumns(lMRUShowColumnUidCount, sMRUShowColumnUids)

            Else
                GotoDayViewAll()
            End If
        End If
LocalExit:
        On Error Resume Next
        If sInfoMsg.Length > 0 Then
            Call mMainCal2.oaMsgBox(Me, sInfoMsg)
        End If
        mMainCal2.CalBusyOff(bBusyOnSaved)
        myGotoColumnView = lRc
        Exit Function

LocalError:
        sInfoMsg = "Unexpected Error: " & Err.Description
        Resume LocalExit
        Resume

    End Function
    ''' <summary>
    ''' Selects the entry in cboUsers whose key equals the first shown uid. If no item matches, the
    ''' current selection is left unchanged.
    ''' </summary>
    Private Sub UpdateUsersSelection()
        On Error Resume Next

        Dim oItem As AccListBoxItem

        cboUsers.Enabled = False
        For i = 0 To cboUsers.Items.Count - 1
            oItem = cboUsers.Items(i)
            If oItem.ItemKey = msShowUids(0) Then
                cboUsers.SelectedIndex = i
                Exit For
            End If
        Next i
        cboUsers.Enabled = True

    End Sub

    Private Sub CalFrm_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' Ensure page settings are in synch with what is stored in local file
        If Not rbWebPrint Is Nothing Then
            rbWebPrint.RestorePageSetup()
        End If

    End Sub

    ''' <summary>
    ''' Draws an etched separator under the toolbar. The dark line goes on the row just below it and
    ''' a light line on the row after. Colors are converted to OLE integers for GDIForm.
    ''' </summary>
    Private Sub CalFrm_Paint(ByVal sender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        On Error Resume Next
        Dim lWhiteRgb As Integer
        Dim lGrayRgb As Integer
        Dim x1 As Integer
        Dim x2 As Integer
        Dim y As Integer

        lWhiteRgb = System.Drawing.ColorTranslator.ToOle(System.Drawing.SystemColors.ControlLightLight)
        lGrayRgb = System.Drawing.ColorTranslator.ToOle(System.Drawing.SystemColors.ControlDark)
        x1 = 0
        x2 = GDIForm.ScaleWidth(Me)
        y = Toolbar1.Top + Toolbar1.Height
        GDIForm.DrawLine(Me, x1, y, x2, y, lGrayRgb, True)
        y = y + 1
        GDIForm.DrawLine(Me, x1, y, x2, y, lWhiteRgb, True)
    End Sub

    ''' <summary>
    ''' Only a close started by the user can show the exit prompt, and only when PromptOnCloseForm
    ''' is set. Other close reasons skip straight to saving. Declining the prompt cancels the close.
    ''' </summary>
    Private Sub CalFrm_FormClosing(ByVal sender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        Dim bContinue As Boolean
        bContinue = True
        If eventArgs.CloseReason = CloseReason.UserClosing Then
            If mMainCal.gPBUserSettings.PromptOnCloseForm Then
                bContinue = MyQueryExitApp()
                If bContinue Then
                    Me.Refresh()
                End If
            End If
        End If
        If bContinue Then
            Dim reg As New RegistryCalSettings
            reg.SaveMainFormWindowState(Me.WindowState)
            ' When the form is minimized or maximized, RestoreBounds holds its normal size and
            ' position. Saving that means the next start restores a usable normal window.
            If Me.WindowState = FormWindowState.Normal Then
                reg.SaveMainFormLocation(Me.Location)
                reg.SaveMainFormSize(Me.Size)
            Else
                reg.SaveMainFormLocation(Me.RestoreBounds.Location)
                reg.SaveMainFormSize(Me.RestoreBounds.Size)
            End If
            reg.SaveMainFormSaved(True)
            ' SystemEvents is a static class, so a handler left attached keeps this form
            ' reachable. The flag prevents removing a handler that was never added.
            If mbHanderAdded Then
                RemoveHandler Microsoft.Win32.SystemEvents.DisplaySettingsChanged, AddressOf SystemEvents_DisplaySettingsChanged
                mbHanderAdded = False
            End If
            Call mMainCal2.GracefulExit(True)
        Else
            eventArgs.Cancel = True

        End If
    End Sub
    ''' <summary>
    ''' The switch-screen button is only useful, and only shown, when more than one monitor is
    ''' attached.
    ''' </summary>
    Private Sub SystemEvents_DisplaySettingsChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'check if switch screen has to be visible
        On Error Resume Next
        tsbSwitchScreen.Visible = Screen.AllScreens.Count > 1
    End Sub
    ''' <summary>
    ''' Layout is redone only while the form is visible. Errors during resizing are ignored.
    ''' </summary>
    Private Sub CalFrm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            If Me.Visible Then
                RedisplayAll()
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Lays out tblMain for the current mode. Column 0 stays as the side panel, and exactly one of
    ''' columns 1 to 5 gets width 100: day 1, column view 2, week 3 (the default case), month 4,
    ''' year 5. picCover is sized over the content area and shown when entering a mode whose column
    ''' was hidden, or when bForceCover is set. It is hidden again once the widths are set.
    ''' </summary>
    Private Sub RedisplayAll(Optional ByVal bForceCover As Boolean = False)
        On Error Resume Next
        'Head off unwanted display during the switch of views:
        rbWebCat.Visible = False

        With Me.tblMain
            Dim bDoShowDefault As Boolean
            Dim lCurrent As Integer
            Dim i As Integer
            picCover.SetBounds(tblMain.ColumnStyles(0).Width, tblMain.Top, ClientSize.Width - tblMain.ColumnStyles(0).Width, tblMain.Height)

            Select Case mShowMode
                Case mcShow_Day
                    If bForceCover OrElse (Me.tblMain.ColumnStyles(1).Width = 0) Then
                        picCover.Visible = True
                    End If

                    ' Hidden appointments take precedence. If both appointments and tasks are
                    ' hidden, the task panel is still shown.
                    If mbHideDayAppts Then
                        'can only view tasks
                        SplitDayView.Panel1Collapsed = True
                        SplitDayView.Panel2Collapsed = False

                    ElseIf mbHideDayTasks Then
                        'can only view appts
                        SplitDayView.Panel1Collapsed = False
                        SplitDayView.Panel2Collapsed = True

                    Else
                        'show appts and tasks
                        SplitDayView.Panel1Collapsed = False
                        SplitDayView.Panel2Collapsed = False
                    End If

                    Me.tblMain.ColumnStyles(1).Width = 100
                    Me.tblMain.ColumnStyles(2).Width = 0
                    Me.tblMain.ColumnStyles(3).Width = 0
                    Me.tblMain.ColumnStyles(4).Width = 0
                    Me.tblMain.ColumnStyles(5).Width = 0
                Case mcShow_Month
                    If bForceCover OrElse (Me.tblMain.ColumnStyles(4).Width = 0) Then
                        picCover.Visible = True
                    End If

                    Me.tblMain.ColumnStyles(1).Width = 0
                    Me.tblMain.ColumnStyles(2).Width = 0
                    Me.tblMain.ColumnStyles(3).Width = 0
                    Me.tblMain.ColumnStyles(4).Width = 100
                    Me.tblMain.ColumnStyles(5).Width = 0
                Case mcShow_Year
                    If bForceCover OrElse Me.tblMain.ColumnStyles(5).Width = 0 Then
                        picCover.Visible = True
                    End If
                    Me.tblMain.ColumnStyles(1).Width = 0
                    Me.tblMain.ColumnStyles(2).Width = 0
                    Me.tblMain.ColumnStyles(3).Width = 0
                    Me.tblMain.ColumnStyles(4).Width = 0
                    Me.tblMain.ColumnStyles(5).Width = 100

                Case mcShow_Column
                    bDoShowDefault = True
                    If bForceCover OrElse Me.tblMain.ColumnStyles(2).Width = 0 Then
                        picCover.Visible = True
                    End If

                    ' Example: with 2 shown users, columns 0 and 1 get width 10, and the downward
                    ' loop sets columns 3 and 2 to 0. With 4 users, the second loop does not run.
                    For i = 0 To mlShowUidCount - 1
                        Me.tblColumnView.ColumnStyles.Item(i).Width = 10
                    Next i
                    lCurrent = mlShowUidCount
                    For i = 3 To lCurrent Step -1
                        Me.tblColumnView.ColumnStyles.Item(i).Width = 0
                    Next i

                    Me.tblMain.ColumnStyles(1).Width = 0
                    Me.tblMain.ColumnStyles(2).Width = 100
                    Me.tblMain.ColumnStyles(3).Width = 0
                    Me.tblMain.ColumnStyles(4).Width = 0
                    Me.tblMain.ColumnStyles(5).Width = 0

                Case Else
                    If bForceCover OrElse Me.tblMain.ColumnStyles(3).Width = 0 Then
                        picCover.Visible = True
                    End If

                    Me.tblMain.ColumnStyles(1).Width = 0
                    Me.tblMain.ColumnStyles(2).Width = 0
                    Me.tblMain.ColumnStyles(3).Width = 100
                    Me.tblMain.ColumnStyles(4).Width = 0
                    Me.tblMain.ColumnStyles(5).Width = 0

            End Select

            picCover.Visible = False
            ' The default-user combo appears only in the column view. The users combo is toggled
            ' only when there is more than one user; otherwise its visibility is left as it is.
            lblDefault.Visible = bDoShowDefault
            cboDefault.Visible = bDoShowDefault
            If cboUsers.Items.Count > 1 Then
                lblUsers.Visible = Not bDoShowDefault
                cboUsers.Visible = Not bDoShowDefault
            End If
            Me.Refresh()
        End With

    End Sub

    ''' <summary>
    ''' Prints days from the focus date for the default shown user and that user's category filter,
    ''' using the week-start and clock settings. A nonzero result shows the wizard's error. The busy
    ''' state and cursor are restored afterwards.
    ''' </summary>
    Private Sub MFPWDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MFPWDay.Click
        On Error Resume Next

        Cursor.Current = Cursors.WaitCursor
        Dim bBusyOnSaved As Boolean = mMainCal2.bCalBusyOn()


        Dim oPrintCalWizard As New QUAVABEX.AccPrintCalWizard20
        Dim lRc As Integer

        lRc = oPrintCalWizard.PrintDays(
            Me,
            ApiCredentials.gApiUid,
            calTrio.FocusDate,
            Me.DefaultShowUid,
            Me.msShowCatID(Me.DefaultShowIndex),
            gCalUserSettings.StartOnMonday, gCalUserSettings.Show24HourClock)
        If lRc <> 0 Then
            mMainCal2.oaMsgBox(Me, oPrintCalWizard.ErrorDescription)
        End If

        mMainCal2.CalBusyOff(bBusyOnSaved)
        Cursor.Current = Cursors.Default

    End Sub
    ''' <summary>
    ''' Same flow as the day print, but for months.
    ''' </summary>
    Private Sub MFPWMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MFPWMonth.Click
        On Error Resume Next

        Cursor.Current = Cursors.WaitCursor
        Dim bBusyOnSaved As Boolean = mMainCal2.bCalBusyOn()

        Dim oPrintCalWizard As New QUAVABEX.AccPrintCalWizard20
        Dim lRc As Integer
        lRc = oPrintCalWizard.PrintMonths(
                    Me,
                    ApiCredentials.gApiUid,
                    calTrio.FocusDate,
                    Me.DefaultShowUid,
                    Me.msShowCatID(Me.DefaultShowIndex),
                    gCalUserSettings.StartOnMonday, gCalUserSettings.Show24HourClock)
        If lRc <> 0 Then
            mMainCal2.oaMsgBox(Me, oPrintCalWizard.ErrorDescription)
        End If

        mMainCal2.CalBusyOff(bBusyOnSaved)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same flow as the day print, but for weeks.
    ''' </summary>
    Private Sub MFPWWeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MFPWWeek.Click
        On Error Resume Next

        Cursor.Current = Cursors.WaitCursor
        Dim bBusyOnSaved As Boolean = mMainCal2.bCalBusyOn()

        Dim oPrintCalWizard As New QUAVABEX.AccPrintCalWizard20
        Dim lRc As Integer

        lRc = oPrintCalWizard.PrintWeeks(
            Me,
            ApiCredentials.gApiUid,
            calTrio.FocusDate,
            Me.DefaultShowUid,
            Me.msShowCatID(Me.DefaultShowIndex),
            gCalUserSettings.StartOnMonday, gCalUserSettings.Show24HourClock)
        If lRc <> 0 Then
            mMainCal2.oaMsgBox(Me, oPrintCalWizard.ErrorDescription)
        End If

        mMainCal2.CalBusyOff(bBusyOnSaved)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the day calculator at the focus date. The calculator's saved moves are written back to
    ''' the settings even when the dialog is cancelled. The focus date changes only when bSaved is
    ''' set.
    ''' </summary>
    Private Sub mnuDayCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDayCalc.Click
        On Error Resume Next
        Dim lRc As Integer
        Dim bBusyOnSaved As Boolean = mMainCal2.bCalBusyOn()

        Using oFrm08 As New frmSelectDay
            lRc = oFrm08.SetupForm(calTrio.FocusDate, gCalUserSettings.StartOnMonday, gCalUserSettings.DayCalcMoves, True)
            If lRc <> 0 Then
                mMainCal2.oaMsgBox(Me, oFrm08.ErrorDescription)
            Else
                Cursor.Current = Cursors.Default
                oFrm08.ShowDialog(Me)

                gCalUserSettings.DayCalcMoves = oFrm08.SaveDayCalcMoves(gCalUserSettings.DayCalcMoves)
                If oFrm08.bSaved Then
                    SetFocusDate(oFrm08.dSelectedDate, False)
                End If
            End If
        End Using

        mMainCal2.CalBusyOff(bBusyOnSaved)
    End Sub

    ''' <summary>
    ''' Shows the About text with lines separated by vbCrLf, marking the app busy while the message
    ''' box is open.
    ''' </summary>
    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        On Error Resume Next

        Dim bBusyOnSaved As Boolean = mMainCal2.bCalBusyOn()
        Dim sMsg2 As String
        sMsg2 = mHelpAbout.accHelpAboutText("Office Accelerator Calendar", vbCrLf)
        mMainCal2.oaMsgBox(Me, sMsg2)

        mMainCal2.CalBusyOff(bBusyOnSaved)

    End Sub

    ''' <summary>
    ''' These menu and toolbar handlers each hand off to a single form routine, so the mobile
    ''' toolbar button and the mobile menu item behave the same.
    ''' </summary>
    Private Sub mnuAccountAdmins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAccountAdmins.Click
        OAMobileMyAccount()
    End Sub

    Private Sub mnuHelpOAWebsite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpOAWebsite.Click
        myHelpOAWebsite()
    End Sub

    Private Sub tsbOAMobile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbOAMobile.Click
        myHelpOAMobile()
    End Sub

    Private Sub mnuHelpOAMobile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpOAMobile.Click
        myHelpOAMobile()
    End Sub


    Private Sub mnuHelpOnlineGuide_Click(sender As Object, e As EventArgs) Handles mnuHelpOnlineGuide.Click
        myHelpOnlineGuide()
    End Sub


#End Region


End Class
End Namespace
