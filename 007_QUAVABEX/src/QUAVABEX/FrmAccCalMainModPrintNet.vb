' Printing for the main calendar form: two entry points collect a day range or a month range
' through dialogs, and two API-backed routines fetch the days, turn them into HTML, load it into
' the form's rbWebPrint control and open a print preview. Two more entry points print a single
' task or appointment fetched by ID. The range entry points disable the form while their dialogs
' are open and re-enable it before the fetch, with a processing message around the print call,
' then restore the captured busy state. The printing routines use On Error GoTo, so any failure,
' including a failed API call raised as an exception, ends in one message box and a negative
' return code.
Option Strict On
Option Explicit On
Imports DorvaZa.CalItemTask
Imports OaApiClient.CalItemTask
Imports DorvaZa.CalView
Imports OaApiClient.CalView
Imports DorvaZa.CalEdit
Imports OaApiClient.CalEdit
Imports DorvaZa
Imports QUAVABEX.CalHtml
Namespace QUAVABEX
Module FrmAccCalMainModPrintNet
    Public Sub PrintDateRange(mainform As frmAccCalMain, isToday As Boolean)
        ' On Error Resume Next skips any failing statement and carries on, so re-enabling the form
        ' and CalBusyOff are still reached after an error.
        On Error Resume Next
        Dim hadBusyOn As Boolean = mMainCal2.bCalBusyOn()
        mainform.Enabled = False
        '
        Dim dStartDate As Date
        ' The dialog opens at today's date for the today command, and otherwise at the day focused
        ' in the main calendar.
        If isToday Then
            dStartDate = Now().Date
        Else
            dStartDate = mainform.calTrio.FocusDate
        End If
        '
        Dim iTotalDays As Integer
        Dim bSaved As Boolean
        '
        Using frmPr As New frmPrintRange
            ' A nonzero SetupForm code means the dialog is never shown; its ErrorDescription is
            ' displayed and nothing is printed.
            If frmPr.SetupForm(dStartDate, AccCalGlobalsNet.gCalUserSettings.StartOnMonday) = 0 Then
                Cursor.Current = Cursors.Default
                frmPr.ShowDialog(owner:=mainform)
                If frmPr.bSaved Then
                    bSaved = True
                    dStartDate = frmPr.StartDate
                    ' A zero or negative day count from the dialog is raised to 1 so that at least
                    ' one day is printed.
                    iTotalDays = frmPr.TotalDays : If iTotalDays <= 0 Then iTotalDays = 1
                End If
            Else
                mMainCal2.oaMsgBox(mainform, frmPr.ErrorDescription)
            End If
        End Using
        '
        If bSaved Then mainform.MessageShow("Processing your request...")
        mainform.Enabled = True
        ' In a single-line If, the statements after the colon belong to the Then part, so
        ' MessageHide runs only when printing was started, matching the MessageShow above.
        If bSaved Then PrintDateRangeNet(mainform, dStartDate, iTotalDays) : mainform.MessageHide()
        mMainCal2.CalBusyOff(hadBusyOn)
    End Sub

    Public Sub PrintMonths(mainform As frmAccCalMain)
        On Error Resume Next
        Dim hadBusyOn As Boolean = mMainCal2.bCalBusyOn()
        mainform.Enabled = False
        '
        Dim dStartMonth As Date
        Dim lTotalMonths As Integer
        ' bContinuePrint acts as a gate between stages: each stage clears it first and sets it
        ' again only on success, so a cancelled dialog or failed setup stops every later stage.
        Dim bContinuePrint As Boolean = True
        '
        If bContinuePrint Then
            bContinuePrint = False
            Using frmPmr As New frmPrintMonthRange
                frmPmr.SetupForm()
                Cursor.Current = Cursors.Default
                frmPmr.ShowDialog(owner:=mainform)
                bContinuePrint = frmPmr.bSaved
                If bContinuePrint Then
                    dStartMonth = frmPmr.StartDate
                    lTotalMonths = frmPmr.TotalMonths : If lTotalMonths <= 0 Then lTotalMonths = 1
                End If
            End Using
        End If
        '
        Dim uPrintOpts As AccCalMonthPrintOpts = Nothing
        '
        If bContinuePrint Then
            bContinuePrint = False
            uPrintOpts = New AccCalMonthPrintOpts
            ' Options are loaded from the saved user setting string and shown in the options
            ' dialog. They are written back to the setting only when SaveForm succeeds, and this
            ' happens before any printing starts.
            uPrintOpts.ReadSettingsValue(AccCalGlobalsNet.gCalUserSettings.MonthPrintOpts)
            Using frmPmo As New frmPrintMonthOpts
                ' A nonzero SetupForm code leaves bContinuePrint False, so printing stops without
                ' a message.
                If frmPmo.SetupForm(uPrintOpts) = 0 Then
                    Cursor.Current = Cursors.Default
                    frmPmo.ShowDialog(owner:=mainform)
                    bContinuePrint = frmPmo.bSaved
                    If bContinuePrint Then
                        If frmPmo.SaveForm(uPrintOpts) = 0 Then
                            AccCalGlobalsNet.gCalUserSettings.MonthPrintOpts = uPrintOpts.WriteSettingsValue
                        Else
                            bContinuePrint = False
                            mMainCal2.oaMsgBox(mainform, "Unable to load your selected print options.")
                        End If
                    End If
                End If
            End Using
        End If
        '
        If bContinuePrint Then mainform.MessageShow("Processing your request...")
        mainform.Enabled = True
        If bContinuePrint Then PrintMonthRangeNet(mainform, dStartMonth, lTotalMonths, uPrintOpts) : mainform.MessageHide()
        mMainCal2.CalBusyOff(hadBusyOn)
    End Sub

    ''' <summary>
    ''' Fetches each month with its own Days request, collects the results in order and formats them
    ''' together into one HTML document for preview. Returns 0 on success, or -546 after showing the
    ''' error.
    ''' </summary>
    Private Function PrintMonthRangeNet(mainform As frmAccCalMain, dStartDate As Date, lTotalMonths As Integer, uOpts As AccCalMonthPrintOpts) As Integer
        Dim lErrNumber As Integer
        On Error GoTo LocalError
        Dim sErrorDescription As String = ""
        '
        Dim sShowCalUid As String = mainform.DefaultShowUid
        '
        Dim sLoginCalUid As String = ApiCredentials.gApiUid
        Dim sLoginUserName As String = AccLogin4.gCurrentUser.UserFullName
        '
        Dim sShowCalCatID As String = mainform.msShowCatID(mainform.DefaultShowIndex)
        If lTotalMonths <= 0 Then lTotalMonths = 1
        ' The start is moved to the first of its month, so a mid-month start still prints whole
        ' months. With 3 months, the loop fetches that month and the next two, and each request
        ' covers Date.DaysInMonth days, such as 28 or 29 for February depending on the year.
        dStartDate = New Date(dStartDate.Year, dStartDate.Month, 1)
        '
        Dim oData2Print As New List(Of DaysResult)
        Dim dStartOfMonth As Date = dStartDate
        Dim sCalOwnerName As String = ""
        For lMonthCount As Integer = 1 To lTotalMonths
            Dim uReq As New DaysRequest
            With uReq
                .aid = ApiCredentials.gApiAid
                .sid = ApiCredentials.gApiSid
                .tzid = TimeZoneInfo.Local.Id
                .AssignedToUid = sShowCalUid
                .ViewDate = ApiDateHelper.NoTimezoneDateOnly(dStartOfMonth)
                .TotalDays = Date.DaysInMonth(year:=dStartOfMonth.Year, month:=dStartOfMonth.Month)
                .TodayDate = ApiDateHelper.NoTimezoneDateOnly(Now)
                ' Blank pages need no items, so colors, appointments and tasks are not fetched.
                ' Otherwise appointments are requested when either timed appointments or all-day
                ' events are wanted, and tasks when either open or completed tasks are wanted.
                If uOpts.BlankPages Then
                    .GetDayColors = False
                    .GetAppts = False
                    .GetTasks = False
                Else
                    .GetDayColors = uOpts.DayColorDescriptions
                    .GetAppts = uOpts.Appts OrElse uOpts.AllDayEvents
                    .GetTasks = uOpts.Tasks OrElse uOpts.CompletedTasks
                End If
                .GetItemIsDeleted = False
                .GetItemAssignedByMe = False ' We don't do shared stuff
                .GetItemContactLinks = uOpts.ContactLinks
                .GetItemCatLinks = False ' The category ID, not the name
                .GetItemReminders = False
                .InsertSchedule = False
                .FilterByCalCatIDs = sShowCalCatID
            End With
            '
            Dim uRes As DaysResult = Nothing
            Dim uApi As New OaApiClient.CalView.Days(ApiHttpClient.gApiHttpClient)
            ' A nonzero result becomes an exception so that the handler reports it; uRes is
            ' therefore set only when the call succeeded.
            If uApi.DoAction(uReq) <> 0 Then Throw New Exception(uApi.HttpError.Message) Else uRes = uApi.ResultObject
            '
            If String.IsNullOrWhiteSpace(sCalOwnerName) Then sCalOwnerName = uRes.AssignedToName
            oData2Print.Add(uRes)
            '
            dStartOfMonth = dStartOfMonth.AddMonths(1)
        Next
        '
        Dim oMonthF As New CalHtmlFormatMonths
        With oMonthF
            .AssignedToUid = sShowCalUid
            .SetupMonthPrint(AccCalGlobalsNet.gCalUserSettings)
            .MonthBlankPrintout = uOpts.BlankPages
            .ShowDayColors = uOpts.DayColorDescriptions
            .ShowAssignedAppts = False ' We don't do shared stuff
            .ShowAssignedTasks = False ' We don't do shared stuff
            .ShowAllDayEvents = uOpts.AllDayEvents
            .ShowAppts = uOpts.Appts
            .ShowTasks = uOpts.Tasks
            .ShowDoneTasks = uOpts.CompletedTasks
            .ShowStartTime = uOpts.StartTime
            .ShowEndTime = uOpts.EndTime
            .ShowSubject = uOpts.Subject
            .ShowLocation = uOpts.Location
            .ShowContactLinks = uOpts.ContactLinks
            .ShowCommentText = uOpts.Comments
            .ShowDueDate = uOpts.DueDate
            .ShowPriority = uOpts.Priority
        End With
        Dim sMonthF As String = oMonthF.FormatMonthsPrint(oData2Print)
        With mainform.rbWebPrint
            .WriteWebBrowser(sMonthF)
            .PrintBackgroundForceOn = True
            .PrintPageSetupOverride = True
            Dim sHeader As String
            ' Blank pages are headed with the logged-in user's name. Otherwise the calendar
            ' owner's name is used, with a Printed by note added when the shown calendar is not
            ' the logged-in user's.
            If uOpts.BlankPages Then
                sHeader = sLoginUserName
            Else
                sHeader = sCalOwnerName
                If sShowCalUid <> sLoginCalUid Then
                    sHeader &= " (Printed by " & sLoginUserName & ")"
                End If
            End If
            ' A literal & in the name is doubled so that it is not read as one of the & codes used
            ' in these header and footer strings.
            .PrintPageSetupHeader = "&b" & Replace(sHeader, "&", "&&")
            .PrintPageSetupFooter = "&d&b&bPage &p of &P"
            .PrintPreview()
        End With
        '
ExitProcedure:
        ' Error handling switches to Resume Next here, so a failure while showing the message
        ' cannot jump back into LocalError.
        On Error Resume Next
        If sErrorDescription.Length > 0 Then oaMsgBox(mainform, sErrorDescription)
        PrintMonthRangeNet = lErrNumber
        Exit Function
' Any error above, including the exception from a failed API call, lands here. Resume
' ExitProcedure clears the error state and returns through the single exit, which shows the
' message and returns -546.
LocalError:
        sErrorDescription = "Unable to print the selected months." & Environment.NewLine & Err.Description
        lErrNumber = -546
        Resume ExitProcedure
    End Function

    ''' <summary>
    ''' Fetches the whole range in one Days request with full item detail and a schedule grid built
    ''' from the user's start hour, end hour and interval, then formats, previews and logs it.
    ''' Returns 0, or -546 after showing the error.
    ''' </summary>
    Private Function PrintDateRangeNet(mainform As frmAccCalMain, dStartDate As Date, iTotalDays As Integer) As Integer
        Dim lErrNumber As Integer
        On Error GoTo LocalError
        Dim sErrorDescription As String = ""
        '
        Dim sShowCalUid As String = mainform.DefaultShowUid
        '
        Dim sLoginCalUid As String = ApiCredentials.gApiUid
        Dim sLoginUserName As String = AccLogin4.gCurrentUser.UserFullName
        '
        Dim sShowCalCatID As String = mainform.msShowCatID(mainform.DefaultShowIndex)
        '
        Dim oRequest As New DaysRequest
        With oRequest
            .aid = ApiCredentials.gApiAid
            .sid = ApiCredentials.gApiSid
            .tzid = TimeZoneInfo.Local.Id
            .AssignedToUid = sShowCalUid
            .ViewDate = ApiDateHelper.NoTimezoneDateOnly(dStartDate)
            ' iTotalDays is used as given; the calling code has already raised values below 1 to
            ' 1.
            .TotalDays = iTotalDays
            .TodayDate = ApiDateHelper.NoTimezoneDateOnly(Now)
            .GetDayColors = True
            .GetAppts = True
            .GetTasks = True
            .GetItemIsDeleted = False
            .GetItemAssignedByMe = True
            .GetItemContactLinks = True
            .GetItemCatLinks = True
            .GetItemReminders = True
            .InsertSchedule = True
            .IncludeScheduleEndHour = True
            .ScheduleStartHour = AccCalGlobalsNet.gCalUserSettings.ScheduleStartHour
            .ScheduleEndHour = AccCalGlobalsNet.gCalUserSettings.ScheduleEndHour
            .ScheduleIntervalMinutes = AccCalGlobalsNet.gCalUserSettings.ScheduleTimeInterval
            .FilterByCalCatIDs = sShowCalCatID
        End With
        '
        Dim oData2Print As DaysResult = Nothing
        Dim oApi As New OaApiClient.CalView.Days(ApiHttpClient.gApiHttpClient)
        If oApi.DoAction(oRequest) <> 0 Then Throw New Exception(oApi.HttpError.Message) Else oData2Print = oApi.ResultObject
        '
        Dim sCalOwnerName As String = oData2Print.AssignedToName
        '
        Dim oDayF As New CalHtmlFormat
        oDayF.AssignedToUid = sShowCalUid
        Dim sDayF As String = oDayF.PrintDays(oData2Print, AccCalGlobalsNet.gCalUserSettings)
        With mainform.rbWebPrint
            .WriteWebBrowser(sDayF)
            .PrintBackgroundForceOn = True
            .PrintPageSetupOverride = True
            Dim sHeader As String = sCalOwnerName
            If sShowCalUid <> sLoginCalUid Then
                sHeader &= " (Printed by " & sLoginUserName & ")"
            End If
            .PrintPageSetupHeader = "&b" & Replace(sHeader, "&", "&&") & "&b"
            .PrintPageSetupFooter = "&d&b&bPage &p of &P"
            .PrintPreview()
        End With
        '
        Dim dtNowUtc As Date = Date.UtcNow
        Dim sUtcNow As String = dtNowUtc.ToString("yyyyMMddHHmmss")
        ApiLog.Add("PrintCalHtml", $"{"DateRange"} {sUtcNow}", $"StartDate={oData2Print.ViewDate.Date.ToString("yyyy-MM-dd")}, TotalDays={oData2Print.TotalDays.ToString}", Nothing, Nothing)
        '
ExitProcedure:
        On Error Resume Next
        If sErrorDescription.Length > 0 Then oaMsgBox(mainform, sErrorDescription)
        PrintDateRangeNet = lErrNumber
        Exit Function
LocalError:
        sErrorDescription = "Unable to print the selected days." & Environment.NewLine & Err.Description
        lErrNumber = -546
        Resume ExitProcedure
    End Function

    ''' <summary>
    ''' Fetches one task by ID, formats it as HTML and opens a print preview. A Nothing fetch result
    ''' returns -101, and a permission-denied result returns -102 with its own message. An error
    ''' raised while formatting or printing returns -492, and any message text present at exit is
    ''' shown once.
    ''' </summary>
    Public Function PrintTaskNet(mainform As frmAccCalMain, sItemID As String) As Integer
        Dim lErrNumber As Integer
        On Error GoTo LocalError
        Dim sErrorDescription As String = ""
        '
        Dim sShowCalUid As String = mainform.DefaultShowUid
        '
        Dim sLoginCalUid As String = ApiCredentials.gApiUid
        Dim sLoginUserName As String = AccLogin4.gCurrentUser.UserFullName
        '
        Dim oData2Print As CalEditTask = Nothing
        Dim uRes As EditTaskGetResult = ApiCalEditTaskEdit.GetEditTaskApi(sItemID, True, True, False, sErrorDescription)
        If uRes Is Nothing Then
            lErrNumber = -101
        ElseIf uRes.PermissionDenied Then
            sErrorDescription = "Permission denied"
            lErrNumber = -102
        Else
            oData2Print = uRes.Item
        End If
        '
        If lErrNumber = 0 Then
            Dim oDayF As New CalHtmlFormat
            Dim sDayF As String = oDayF.PrintTaskApi(oData2Print, AccCalGlobalsNet.gCalUserSettings)
            With mainform.rbWebPrint
                .WriteWebBrowser(sDayF)
                .PrintBackgroundForceOn = True
                .PrintPageSetupOverride = True
                Dim sHeader As String
                ' For another user's calendar, the header names the item's assignee plus the
                ' logged-in user who printed it; for the user's own calendar, it is just the
                ' logged-in user's name.
                If sShowCalUid <> sLoginCalUid Then
                    sHeader = oData2Print.AssignedToName & " (Printed by " & sLoginUserName & ")"
                Else
                    sHeader = sLoginUserName
                End If
                .PrintPageSetupHeader = "&b" & Replace(sHeader, "&", "&&") & "&b"
                .PrintPageSetupFooter = "&d&b&bPage &p of &P"
                .PrintPreview()
            End With
        End If
        '
ExitProcedure:
        On Error Resume Next
        If sErrorDescription.Length > 0 Then oaMsgBox(mainform, sErrorDescription)
        PrintTaskNet = lErrNumber
        Exit Function
LocalError:
        sErrorDescription = "Unable to print the event." & Environment.NewLine & Err.Description
        lErrNumber = -492
        Resume ExitProcedure
    End Function

    ''' <summary>
    ''' Follows the same flow, return codes and header rules as PrintTaskNet, but for an appointment
    ''' fetched and formatted through the appointment API and formatter.
    ''' </summary>
    Public Function PrintApptNet(mainform As frmAccCalMain, sItemID As String) As Integer
        Dim lErrNumber As Integer
        On Error GoTo LocalError
        Dim sErrorDescription As String = ""
        '
        Dim sShowCalUid As String = mainform.DefaultShowUid
        '
        Dim sLoginCalUid As String = ApiCredentials.gApiUid
        Dim sLoginUserName As String = AccLogin4.gCurrentUser.UserFullName
        '
        Dim oData2Print As CalEditAppt = Nothing
        Dim uRes As EditApptGetResult = ApiCalEditApptEdit.GetEditApptApi(sItemID, True, True, False, sErrorDescription)
        If uRes Is Nothing Then
            lErrNumber = -101
        ElseIf uRes.PermissionDenied Then
            sErrorDescription = "Permission denied"
            lErrNumber = -102
        Else
            oData2Print = uRes.Item
        End If
        '
        If lErrNumber = 0 Then
            Dim oDayF As New CalHtmlFormat
            Dim sDayF As String = oDayF.PrintApptApi(oData2Print, AccCalGlobalsNet.gCalUserSettings)
            With mainform.rbWebPrint
                .WriteWebBrowser(sDayF)
                .PrintBackgroundForceOn = True
                .PrintPageSetupOverride = True
                Dim sHeader As String
                If sShowCalUid <> sLoginCalUid Then
                    sHeader = oData2Print.AssignedToName & " (Printed by " & sLoginUserName & ")"
                Else
                    sHeader = sLoginUserName
                End If
                .PrintPageSetupHeader = "&b" & Replace(sHeader, "&", "&&") & "&b"
                .PrintPageSetupFooter = "&d&b&bPage &p of &P"
                .PrintPreview()
            End With
        End If
        '
ExitProcedure:
        On Error Resume Next
        If sErrorDescription.Length > 0 Then oaMsgBox(mainform, sErrorDescription)
        PrintApptNet = lErrNumber
        Exit Function
LocalError:
        sErrorDescription = "Unable to print the event." & Environment.NewLine & Err.Description
        lErrNumber = -492
        Resume ExitProcedure
    End Function
End Module
End Namespace
