Namespace QUAVABEX
Partial Public Class frmAccCalMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Compares only the date part with whatever the current show mode displays. Day and column
    ''' modes match a single day, month mode matches the month control's year and month, and year
    ''' mode matches the year. Every other mode is treated as a week of seven days starting at
    ''' mViewWeek.ViewDate, inclusive at both ends. For example, a week starting on the 3rd covers
    ''' the 3rd through the 9th. Under On Error Resume Next, a failure leaves the result False.
    ''' </summary>
    Public Function IsDateInView(ByVal dDate As Date) As Boolean
        On Error Resume Next
        ' Strip the time, so that 3 pm on the view day still equals the midnight value of
        ' ViewDate.Date.
        dDate = dDate.Date
        Select Case mShowMode
            Case mcShow_Day, mcShow_Column
                If dDate = mViewDay(0).ViewDate.Date Then IsDateInView = True
            Case mcShow_Month
                If rbCalMonth1.SelectedYear = dDate.Year AndAlso rbCalMonth1.SelectedMonth = dDate.Month Then IsDateInView = True
            Case mcShow_Year
                If rbCalYear1.SelectedYear = dDate.Year Then IsDateInView = True
            Case Else
                Dim d0 As Date = mViewWeek.ViewDate
                If dDate >= d0 AndAlso dDate <= d0.AddDays(6) Then IsDateInView = True
        End Select
    End Function

    ''' <summary>
    ''' Makes the clock timer tick once a second; any failure while setting the timer is swallowed.
    ''' </summary>
    Public Sub StartClock()
        Try
            ClkTimer.Interval = 1000
            ClkTimer.Enabled = True
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Records the current view mode and calendar choices in the shared user settings, to be
    ''' restored later as the default view. Returns 0 on success, or -68 with sError holding the
    ''' error description and number. When gCalUserSettings is Nothing, nothing is saved and 0 is
    ''' returned.
    ''' </summary>
    Public Function SaveStatus(Optional ByRef sError As String = "") As Integer
        Dim lRet As Integer
        On Error GoTo ProcError
        sError = ""
        If Not AccCalGlobalsNet.gCalUserSettings Is Nothing Then
            With AccCalGlobalsNet.gCalUserSettings
                Select Case mShowMode
                    Case mcShow_Week
                        .SetDefaultViewMRU_Week()
                    Case mcShow_Month
                        .SetDefaultViewMRU_Month()
                    Case mcShow_Year
                        .SetDefaultViewMRU_Year()
                    ' Day, column and any other mode land here. Hidden tasks save an
                    ' appointments-only day view and hidden appointments save a tasks-only one. If
                    ' both flags are set, the task check wins.
                    Case Else
                        If mbHideDayTasks = True Then
                            .SetDefaultViewMRU_DayApptOnly()
                        ElseIf mbHideDayAppts = True Then
                            .SetDefaultViewMRU_DayTaskOnly()
                        Else
                            .SetDefaultViewMRU_Day()
                        End If
                End Select
                ' Only the first shown uid is kept as the most recently used calendar, even in
                ' column mode where several may be shown.
                .DefaultCalMRUUid = msShowUids(0)
                .ShowMiniCalPrev = calTrio.ShowCal1
                .ShowMiniCalNext = calTrio.ShowCal3
            End With
        End If
' The error handler resumes here, so success and failure share one exit that returns lRet.
ProcReturn:
        On Error Resume Next
        SaveStatus = lRet
        Exit Function
ProcError:
        sError = Err.Description & " (" & Err.Number.ToString & ")"
        lRet = -68
        Resume ProcReturn
    End Function

    ''' <summary>
    ''' Schedules a delayed graceful exit rather than exiting at once. The delay is clamped to 0 to
    ''' 30 seconds and turned into a timer interval. For example, ShutDown(45) waits 30000 ms, and
    ''' ShutDown(0) or a negative value waits 100 ms because a timer interval must be positive.
    ''' </summary>
    Public Sub ShutDown(Optional ByVal lSeconds As Integer = 10)
        On Error Resume Next
        ' Stopping the timer first restarts the countdown, so a second call replaces the pending
        ' delay instead of adding a second exit.
        timerShutdown.Enabled = False
        If lSeconds > 30 Then
            lSeconds = 30
        ElseIf lSeconds < 0 Then
            lSeconds = 0
        End If
        Dim lMS As Integer = lSeconds * 1000
        If lMS <= 0 Then lMS = 100
        timerShutdown.Interval = lMS
        timerShutdown.Enabled = True
    End Sub


    ''' <summary>
    ''' One-shot: the timer is stopped before acting, so the exit runs once. The window is restored
    ''' from minimized before GracefulExit(True) is called.
    ''' </summary>
    Private Sub timerShutdown_Tick(sender As Object, e As System.EventArgs) Handles timerShutdown.Tick
        On Error Resume Next
        timerShutdown.Enabled = False
        If WindowState = FormWindowState.Minimized Then WindowState = FormWindowState.Normal
        mMainCal2.GracefulExit(True)
    End Sub

    ''' <summary>
    ''' Polls until the form is visible, then shows the calendar trio and applies the
    ''' minimize-on-startup option. If the form is not yet visible, the timer re-arms itself at 10
    ''' ms and checks again.
    ''' </summary>
    Private Sub timerStartup_Tick(sender As Object, e As System.EventArgs) Handles timerStartup.Tick
        On Error Resume Next
        timerStartup.Enabled = False
        If Me.Visible Then
            calTrio.Visible = True
            If bMinOnStartup Then WindowState = FormWindowState.Minimized
        Else
            timerStartup.Interval = 10
            timerStartup.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only one background print runs at a time: while mbPrinting is set, later calls are ignored.
    ''' The document is stored for the print timer, which fires after 1 ms, so printing starts from
    ''' a timer tick rather than inside this call. Meanwhile the print menus are hidden and the stop
    ''' item is shown.
    ''' </summary>
    Public Sub PrintInBackground(ByRef uQUAVABEXPrintDoc As QUAVABEXPrintDocument)
        On Error Resume Next
        If mbPrinting = False Then
            mbPrinting = True
            SetPrintMenus(False)
            mBackgroundQUAVABEXPrintDoc = Nothing
            mBackgroundQUAVABEXPrintDoc = uQUAVABEXPrintDoc
            PrnTimer.Interval = 1
            PrnTimer.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Toggles the print entries as a group, and the stop item is always set to the opposite state.
    ''' </summary>
    Public Sub SetPrintMenus(ByVal bTurnOn As Boolean)
        On Error Resume Next
        mnuFilePrintSelectedDay.Visible = bTurnOn
        mPrintDateRange.Visible = bTurnOn
        mPrintWizSep.Visible = bTurnOn
        MFPWiz.Visible = bTurnOn
        MFStop.Visible = Not bTurnOn
    End Sub

    ''' <summary>
    ''' Only column mode uses a chosen column index; every other mode shows a single calendar at
    ''' index 0. ShowUidCount follows the same rule, returning 1 outside column mode.
    ''' </summary>
    Public Function DefaultShowIndex() As Integer
        On Error Resume Next
        If mShowMode = mcShow_Column Then
            DefaultShowIndex = mlDefaultShowIndex
        Else
            DefaultShowIndex = 0
        End If
    End Function

    Public Function DefaultShowUid() As String
        On Error Resume Next
        ' If DefaultShowIndex is outside msShowUids, the error is swallowed and the function
        ' returns Nothing.
        DefaultShowUid = msShowUids(DefaultShowIndex)
    End Function

    Public Function ShowUidCount() As Integer
        On Error Resume Next
        If mShowMode = mcShow_Column Then
            ShowUidCount = mlShowUidCount
        Else
            ShowUidCount = 1
        End If
    End Function

    ''' <summary>
    ''' Shows the exit dialog and returns True only if the user chose to exit. Choosing minimize
    ''' minimizes the main window, and any other choice leaves it as it is. The busy state read
    ''' before the dialog is passed to CalBusyOff afterwards.
    ''' </summary>
    Private Function MyQueryExitApp() As Boolean
        On Error Resume Next
        Dim bBusyOn As Boolean = mMainCal2.bCalBusyOn
        ' Restore the window first, so the dialog is not raised over a minimized window.
        If Me.WindowState = FormWindowState.Minimized Then WindowState = FormWindowState.Normal

        ' Using disposes the dialog on every path, after its result flags have been read.
        Using uForm As New frmExit
            uForm.ShowForm()
            If uForm.bExit = True Then
                MyQueryExitApp = True
            ElseIf uForm.bMinimize = True Then
                WindowState = FormWindowState.Minimized
            End If
        End Using

        mMainCal2.CalBusyOff(bBusyOn)
    End Function

    ''' <summary>
    ''' Maps a column index to one of four fixed buttons; indexes outside 0 to 3 are ignored.
    ''' </summary>
    Private Sub SetCmdColumnCaption(ByVal iIndex As Integer, ByVal s As String)
        On Error Resume Next
        If iIndex >= 0 And iIndex < 4 Then
            Select Case iIndex
                Case 0
                    cmdColumn0.Caption = s
                Case 1
                    cmdColumn1.Caption = s
                Case 2
                    cmdColumn2.Caption = s
                Case 3
                    cmdColumn3.Caption = s
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Builds a fresh context menu that mirrors the given main menu's drop-down items and pops it
    ''' up at the given form coordinates. Returns 0 when the menu is shown, the builder's code when
    ''' building fails, or -720 if showing throws.
    ''' </summary>
    Private Function ShowContextMenu(ByRef uMainMenu As ToolStripMenuItem, ByVal MouseX As Integer, ByVal MouseY As Integer) As Integer
        Try
            Dim uContextMenu As ContextMenuStrip = Nothing
            ShowContextMenu = myCreateContextMenu(uContextMenu, uMainMenu)
            If ShowContextMenu = 0 Then
                If Not uContextMenu Is Nothing Then
                    ' Assigning the strip as the form's ContextMenuStrip pairs with the Closed
                    ' handler below, which clears it again.
                    Me.ContextMenuStrip = uContextMenu
                    Me.ContextMenuStrip.Show(CType(Me, Control), MouseX, MouseY)
                End If
            End If
        Catch ex As Exception
            ShowContextMenu = -720
        End Try
    End Function

    ''' <summary>
    ''' Detaches the menu from the form once it closes. The menu object stays in mContextMenu until
    ''' the next build disposes it.
    ''' </summary>
    Private Sub mContextMenu_Closed(sender As Object, e As ToolStripDropDownClosedEventArgs) Handles mContextMenu.Closed
        Me.ContextMenuStrip = Nothing
    End Sub


    ''' <summary>
    ''' Context items are copies that carry only text and image, so a click is routed back by
    ''' matching text against mContextMainMenu and clicking the first original with that text. If
    ''' two main items share a text, the first wins; a click with no match, or arriving while no
    ''' source menu is stored, does nothing.
    ''' </summary>
    Private Sub ContextMenuClicked(sender As Object, e As EventArgs)
        Dim uItem As ToolStripItem
        If TypeOf sender Is ToolStripMenuItem AndAlso Not mContextMainMenu Is Nothing Then
            uItem = CType(sender, ToolStripMenuItem)
            For Each m As ToolStripItem In mContextMainMenu.DropDownItems
                If TypeOf m Is ToolStripMenuItem AndAlso m.Text = uItem.Text Then
                    m.PerformClick()
                    Return
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Disposes the previous context menu, then fills a new ContextMenuStrip from the main menu's
    ''' top-level items. Separators become new separators, menu items become text-and-image items
    ''' wired to ContextMenuClicked, and other item kinds and sub-menus are skipped. Returns 0 on
    ''' success and -721 on an exception.
    ''' </summary>
    Private Function myCreateContextMenu(ByRef uContextMenu As ContextMenuStrip, ByRef uMainMenu As ToolStripMenuItem) As Integer
        Try
            mContextMainMenu = Nothing
            If Not mContextMenu Is Nothing Then
                ' Detach the old strip before disposing it, so the form never holds a disposed
                ' strip.
                If Me.ContextMenuStrip Is mContextMenu Then Me.ContextMenuStrip = Nothing
                mContextMenu.Dispose()
                mContextMenu = Nothing
            End If
            uContextMenu = New ContextMenuStrip()
            With uContextMenu

                '  Clear the ContextMenuStrip control's Items collection.

                .Items.Clear()

                '  Populate the ContextMenuStrip control with the main menu's items.
                For Each m As ToolStripItem In uMainMenu.DropDownItems
                    If TypeOf m Is ToolStripSeparator Then
                        .Items.Add(New ToolStripSeparator)
                    ElseIf TypeOf m Is ToolStripMenuItem Then
                        .Items.Add(m.Text, m.Image, AddressOf ContextMenuClicked)
                    End If
                Next
            End With
            ' Stored only after the loop finishes, so ContextMenuClicked has a source menu only
            ' once the copy is fully built.
            mContextMainMenu = uMainMenu
            mContextMenu = uContextMenu
        Catch ex As Exception
            myCreateContextMenu = -721
        End Try
    End Function

    ''' <summary>
    ''' Fire-and-forget: sends through a new pipe client with the current API uid as sender, does
    ''' not wait for a reply, and ignores errors.
    ''' </summary>
    Private Sub SendMessageToPhoneBook(ByVal sMessage As String, Optional ByVal sParam1 As String = "", Optional ByVal sParam2 As String = "", Optional ByVal sParam3 As String = "")
        On Error Resume Next
        Dim uPipeClient As New AccPipeClientToPB
        uPipeClient.SendMessageNoWait(sMessage, ApiCredentials.gApiUid, sParam1, sParam2, sParam3)
    End Sub

    ''' <summary>
    ''' Splits a pipe command on ChrW(1) into message, sender id and up to three parameters; missing
    ''' fields stay empty and fields past the fifth are ignored. For example, four fields fill
    ''' message, sender, param1 and param2, and param3 stays empty. A blank message or any exception
    ''' leaves the result 0.
    ''' </summary>
    Private Function DoPipeMessage(ByRef sCommand As String) As Integer
        Try
            Dim sMessage As String = ""
            Dim sFromUserId As String = ""
            Dim sParam1 As String = ""
            Dim sParam2 As String = ""
            Dim sParam3 As String = ""
            Dim sa() As String = Split(sCommand, ChrW(1))
            Dim lMaxIndex As Integer = UBound(sa)
            If lMaxIndex >= 0 Then sMessage = sa(0)
            If lMaxIndex >= 1 Then sFromUserId = sa(1)
            If lMaxIndex >= 2 Then sParam1 = sa(2)
            If lMaxIndex >= 3 Then sParam2 = sa(3)
            If lMaxIndex >= 4 Then sParam3 = sa(4)
            If sMessage.Length > 0 Then
                DoPipeMessage = myDoPipeMessage(sMessage, sFromUserId, sParam1, sParam2, sParam3)
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Acts only on messages whose sender is the current API uid or the literal id below. Shutdown
    ''' messages apply regardless of parameters. Settings and navigation messages apply only when
    ''' param1 contains this app's uid. Data-change messages apply only when param1 contains the
    ''' default shown calendar uid, and each reloads data with its own flag set. The result is never
    ''' assigned, so the function returns 0.
    ''' </summary>
    Private Function myDoPipeMessage(ByRef sMessage As String, ByRef sFromUserID As String, ByRef sParam1 As String, ByRef sParam2 As String, ByRef sParam3 As String) As Integer
        On Error Resume Next
        Dim dDates() As Date = Nothing
        Dim lNumDates As Integer
        If sFromUserID = ApiCredentials.gApiUid OrElse sFromUserID = "{00000000-0000-0000-0000-000000000000}" Then
            Select Case sMessage
                ' shutdownplease is dropped while the app is busy; shutdownnow exits regardless.
                Case "shutdownplease"
                    If Not IsAppStatusBusy Then mMainCal2.GracefulExit(True)
                Case "shutdownnow"
                    mMainCal2.GracefulExit(True)
            End Select
            ' InStr matches anywhere in param1, so param1 may list several uids and this app
            ' responds if its uid is among them.
            If InStr(sParam1, ApiCredentials.gApiUid) > 0 Then
                Select Case sMessage
                    Case "calusersetting"
                        SetCalUserSetting(sParam2, sParam3)
                    Case "showtoday"
                        If Not IsAppStatusBusy Then
                            GotoToday()
                            GotoDayViewAll()
                        End If
                    Case "showdate"
                        If Not IsAppStatusBusy Then
                            GotoDateByString(sParam2)
                            GotoDayViewAll()
                        End If
                End Select
            End If
            If InStr(sParam1, DefaultShowUid) > 0 Then
                Select Case sMessage
                    Case "calcatnew", "calcatedit"
                        ' The boolean flags choose what LoadData reloads: category changes set
                        ' only the fifth flag, and color key changes set only the third.
                        LoadData(calTrio.FocusDate, False, False, False, True, False, False, False, False, False, False, False, False)
                    Case "daycolorkeynew", "daycolorkeyedit"
                        LoadData(calTrio.FocusDate, False, True, False, False, False, False, False, False, False, False, False, False)
                    Case "daycolorlinkedit"
                        ' The dates are parsed only to check that at least one usable date
                        ' arrived; the reload always targets the current focus date.
                        ParseDatesParam(sParam3, lNumDates, dDates)
                        If lNumDates > 0 Then
                            LoadData(calTrio.FocusDate, True, False, True, False, False, False, False, False, False, False, False, False)
                        End If
                    Case "tasknew", "taskedit"
                        ParseDatesParam(sParam3, lNumDates, dDates)
                        If lNumDates > 0 Then
                            LoadData(calTrio.FocusDate, True, False, False, False, False, False, False, False, False, False, False, False)
                        End If
                    Case "apptnew", "apptedit"
                        ParseDatesParam(sParam3, lNumDates, dDates)
                        If lNumDates > 0 Then
                            LoadData(calTrio.FocusDate, True, False, False, False, False, False, False, False, False, False, False, False)
                        End If
                    ' Reminder edits are recognized here but cause no reload.
                    Case "remindersedit"
                        ' Do nothing
                End Select
            End If
        End If
    End Function

    ''' <summary>
    ''' Applies one named setting from a pipe message to the shared user settings; unknown names are
    ''' ignored. Numbers go through Val, so "30min" gives 30 and non-numeric text gives 0. Booleans
    ''' are true for any nonzero number.
    ''' </summary>
    Private Sub SetCalUserSetting(ByVal sSetting As String, ByVal sValue As String)
        On Error Resume Next
        If sValue Is Nothing Then sValue = ""
        Select Case sSetting
            Case "ShowDaysFromToday"
                AccCalGlobalsNet.gCalUserSettings.ShowDaysFromToday = ConvertToBool(sValue)
            Case "ShowDaysFromJan1"
                AccCalGlobalsNet.gCalUserSettings.ShowDaysFromJan1 = ConvertToBool(sValue)
            Case "ApptDuration"
                AccCalGlobalsNet.gCalUserSettings.ApptDuration = CInt(Val(sValue))
            Case "ScheduleStartHour"
                AccCalGlobalsNet.gCalUserSettings.ScheduleStartHour = CInt(Val(sValue))
            Case "ScheduleEndHour"
                AccCalGlobalsNet.gCalUserSettings.ScheduleEndHour = CInt(Val(sValue))
            Case "ScheduleTimeInterval"
                AccCalGlobalsNet.gCalUserSettings.ScheduleTimeInterval = CInt(Val(sValue))
            Case "ShowMediumPriority"
                AccCalGlobalsNet.gCalUserSettings.ShowMediumPriority = ConvertToBool(sValue)
            Case "ShowSubPriority"
                AccCalGlobalsNet.gCalUserSettings.ShowSubPriority = ConvertToBool(sValue)
            Case "StartOnMonday"
                AccCalGlobalsNet.gCalUserSettings.StartOnMonday = ConvertToBool(sValue)
            Case "ShowAssignedEvents"
                AccCalGlobalsNet.gCalUserSettings.ShowAssignedEvents = ConvertToBool(sValue)
            Case "ReminderSoundMode"
                AccCalGlobalsNet.gCalUserSettings.ReminderSoundModeAsString = sValue
            Case "ReminderSoundPath"
                ' Path and file names are trimmed, while the sound mode string is passed
                ' unchanged.
                AccCalGlobalsNet.gCalUserSettings.ReminderSoundPath = sValue.Trim
            Case "ReminderSoundFile"
                AccCalGlobalsNet.gCalUserSettings.ReminderSoundFile = sValue.Trim
        End Select
    End Sub

    ''' <summary>
    ''' Val reads only a leading number, so "1" and "-1" give True, while "0", "" and "yes" give
    ''' False.
    ''' </summary>
    Private Function ConvertToBool(ByVal sValue As String) As Boolean
        On Error Resume Next
        ConvertToBool = (Val(sValue) <> 0)
    End Function

    ''' <summary>
    ''' Splits a tab-separated list, keeps the date parts whose year is 1900 to 2099, and packs them
    ''' at the front of dDates; lDateCount says how many are valid. The array is sized to the whole
    ''' list, so slots past lDateCount hold the default date. For example, three entries with one in
    ''' 1850 give a count of 2. An empty string gives 0 and leaves dDates untouched.
    ''' </summary>
    Private Sub ParseDatesParam(ByVal sParam As String, ByRef lDateCount As Integer, ByRef dDates() As Date)
        Dim s() As String
        Dim i As Integer
        Dim d As Date

        lDateCount = 0
        If sParam.Length > 0 Then
            s = Split(sParam, vbTab)
            i = UBound(s)
            ReDim dDates(i)
            lDateCount = 0
            For i = 0 To UBound(s)
                ' CDate parses each entry using the current culture's date settings.
                d = CDate(s(i)).Date
                If d.Year < 1900 OrElse d.Year > 2099 Then
                    ' Skip it
                Else
                    dDates(lDateCount) = d
                    lDateCount += 1
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Does nothing when no pipe server has been created.
    ''' </summary>
    Public Sub StopPipeServer()
        On Error Resume Next
        If Not mPipeServer Is Nothing Then
            mPipeServer.StopServer()
        End If
    End Sub

    ''' <summary>
    ''' Lazily creates the API command object on first read and points it back at this form. Setting
    ''' Nothing clears it, so the next read creates a fresh one.
    ''' </summary>
    Public Property ApiCalendarDDE As AccApiCalendarComm
        Get
            On Error Resume Next
            If mApiCalendarDDE Is Nothing Then
                mApiCalendarDDE = New AccApiCalendarComm
                mApiCalendarDDE.MyParentForm = Me
            End If
            Return mApiCalendarDDE
        End Get
        Set(value As AccApiCalendarComm)
            On Error Resume Next
            mApiCalendarDDE = Nothing
            If Not value Is Nothing Then
                mApiCalendarDDE = value
                mApiCalendarDDE.MyParentForm = Me
            End If
        End Set
    End Property


    ''' <summary>
    ''' Splits a request of the form module:sender:type:command at its first three colons. The first
    ''' three parts are lower-cased, while the command keeps its case and may contain further
    ''' colons. For example, "Cal:PB:API:Get:x" gives "cal", "pb", "api" and "Get:x". With fewer
    ''' than three colons, every output stays empty.
    ''' </summary>
    Private Sub ParseRequest(ByRef sRequest As String, ByRef sModuleName As String, ByRef sSender As String, ByRef sType As String, ByRef sCommand As String)
        On Error Resume Next
        sModuleName = ""
        sSender = ""
        sType = ""
        sCommand = ""

        If sRequest.Length > 0 Then

            Dim pos1 As Integer = sRequest.IndexOf(":")
            If pos1 < 0 Then Exit Sub

            Dim pos2 As Integer = sRequest.IndexOf(":", pos1 + 1)
            If pos2 < 0 Then Exit Sub

            Dim pos3 As Integer = sRequest.IndexOf(":", pos2 + 1)
            If pos3 < 0 Then Exit Sub

            If pos1 > 0 Then sModuleName = sRequest.Substring(0, pos1).ToLower
            If pos2 > pos1 + 1 Then sSender = sRequest.Substring(pos1 + 1, pos2 - pos1 - 1).ToLower
            If pos3 > pos2 + 1 Then sType = sRequest.Substring(pos2 + 1, pos3 - pos2 - 1).ToLower
            ' A request that ends right after the third colon leaves the command empty.
            If pos3 < sRequest.Length - 1 Then sCommand = sRequest.Substring(pos3 + 1)
        End If
    End Sub

    ''' <summary>
    ''' Checks the command, then the sender, then the type, and keeps the first error found. It then
    ''' dispatches: "api" runs the command through ApiCalendarDDE, and "message" goes to
    ''' DoPipeMessage. The outcome is a string prefixed OK:, CANCEL: or ERROR:, left in
    ''' msDoRequestDataResult for the pipe handler. The module name is parsed but not checked.
    ''' </summary>
    Private Sub DoRequestData(ByVal sRequest As String)
        On Error Resume Next
        Dim sResult As String = ""
        Dim sModuleName As String = ""
        Dim sSender As String = ""
        Dim sRequestType As String = ""
        Dim sCommand As String = ""
        If sRequest.Length = 0 Then
            sResult = "ERROR:Request is blank"
        Else
            ParseRequest(sRequest, sModuleName, sSender, sRequestType, sCommand)
            If sCommand.Length = 0 Then sResult = "ERROR:Command is blank"
        End If
        If sResult.Length = 0 Then
            If sSender.Length = 0 Then sResult = "ERROR:Sender is blank"
        End If
        If sResult.Length = 0 Then
            If sRequestType.Length = 0 Then
                sResult = "ERROR:RequestType is blank"
            ElseIf sRequestType = "api" Then
                If ApiCalendarDDE.ExecuteCommand(sCommand) = 0 Then
                    If ApiCalendarDDE.CommandCanceled Then
                        sResult = "CANCEL:"
                    Else
                        sResult = "OK:" & ApiCalendarDDE.CommandResult
                    End If
                Else
                    sResult = "ERROR:" & ApiCalendarDDE.ErrorDescription
                End If
            ElseIf sRequestType = "message" Then
                If DoPipeMessage(sCommand) = 0 Then
                    sResult = "OK:"
                Else
                    sResult = "CANCEL:"
                End If
            Else
                sResult = "ERROR:Invalid RequestType (" & sRequestType & ")"
            End If
        End If
        ' Fallback, so an empty result is never returned.
        If sResult.Length = 0 Then sResult = "ERROR:Invalid request"
        msDoRequestDataResult = sResult
    End Sub

    Private Delegate Sub DoRequestDataCallback(ByVal sRequest As String)
    ''' <summary>
    ''' Called on the pipe server's side; when that is off the UI thread, DoRequestData is
    ''' marshalled with Invoke, which blocks until it finishes. The shared result is cleared before
    ''' the call and read after it. RequestResult is set before RequestComplete.
    ''' </summary>
    Private Sub mPipeServer_RequestData(sRequest As String) Handles mPipeServer.RequestData
        Dim DoRequestDataCallbackDelegate As DoRequestDataCallback
        msDoRequestDataResult = ""
        If Me.InvokeRequired = True Then
            DoRequestDataCallbackDelegate = New DoRequestDataCallback(AddressOf DoRequestData)
            Me.Invoke(DoRequestDataCallbackDelegate, New Object() {sRequest})
        Else
            DoRequestData(sRequest)
        End If
        mPipeServer.RequestResult = msDoRequestDataResult
        mPipeServer.RequestComplete = True
    End Sub

    ''' <summary>
    ''' Holds the reminder server whose events this form handles; the menu handler below skips the
    ''' call while it is Nothing.
    ''' </summary>
    Private WithEvents mReminderServer As AccReminderServer
    Private Sub mnuShowReminders_Click(sender As Object, e As EventArgs) Handles mnuShowReminders.Click
        On Error Resume Next
        If Not mReminderServer Is Nothing Then mReminderServer.ShowUserReminders()
    End Sub

    ''' <summary>
    ''' Passes the reminder sound choice to the reminder server unless reminders are disabled. File
    ''' mode combines the path and file name, beep selects beep, and any other state selects no
    ''' sound.
    ''' </summary>
    Private Sub mySetReminderSettings(ByVal uSettings As AccCalUserSettingsNet)
        On Error Resume Next
        If Not AccLogin4.gFeatureStatus.IsReminderDisabled Then
            Dim sFile As String = ""
            With uSettings
                If .IsReminderSoundMode_File Then
                    sFile = IO.Path.Combine(.ReminderSoundPath, .ReminderSoundFile)
                    mReminderServer.ReminderSoundFile = sFile
                    mReminderServer.SetReminderSoundMode_File()
                ElseIf .IsReminderSoundMode_Beep Then
                    mReminderServer.SetReminderSoundMode_Beep()
                Else
                    mReminderServer.SetReminderSoundMode_None()
                End If
            End With
        End If
    End Sub


End Class
End Namespace
