Option Strict Off
Option Explicit On
Imports System.Collections.Generic
Imports QUAVABEXApiModels.OaApiModels.V2.Classes.Appointment
Imports QUAVABEXApiModels.OaApiModels.V2.Classes.Meeting
Imports QUAVABEXApiModels.OaApiModels.V2.Classes.Task
Imports QUAVABEXApiModels.OaApiModels.V2.Classes
Imports System.Threading.Tasks
Namespace QUAVABEX
Partial Public Class frmAccCalMain
    Inherits System.Windows.Forms.Form

    'Current show uid counts - used so we can clean up after an async load and not
    '   overwrite the display with old data

    'Array of formatted show category names for each show uid

    'Old and New Appointment ID's - popup right-click commands
    'These are used to determine which appointment gets cut or pasted


    'Current show mode:  0=day, 1=week, 2=month, 3=year, ...
    'Ability to hide tasks or appointments in the Day View or all-day panel
    '   of week view
    'Current print job object

    Private Sub mnuHelpAutoUpdate_Click(sender As Object, e As System.EventArgs) Handles mnuHelpAutoUpdate.Click
        myHelpUpdate()
    End Sub
    Private Sub myHelpOnlineGuide()
        Try
            ' Failure to open the browser is caught and ignored, so the menu item does nothing
            ' visible in that case.
            System.Diagnostics.Process.Start(
                "https://support.vendor.example")
        Catch
        End Try
    End Sub
    Private Sub myHelpOAWebsite()
        Try
            System.Diagnostics.Process.Start(
                "https://www.vendor.example")
        Catch
        End Try
    End Sub
    Private Sub myHelpOAMobile()
        Try
            System.Diagnostics.Process.Start(
                "https://app.vendor.example")
        Catch
        End Try
    End Sub
    Private Sub OAMobileMyAccount()
        Try
            System.Diagnostics.Process.Start(
                "https://app.vendor.example/MyAccount/Review")
        Catch
        End Try

    End Sub


    Private Sub myHelpUpdate()
        Dim sMsg As String = ""
        Try
            ' Nothing is checked unless the user confirms. On a newer version the update page
            ' opens only after a second Yes.
            If ShowMsgBoxYesNoSmall(Me, Environment.NewLine & "Are you sure you want to check for updates now?", Nothing, False, False, False, False) = True Then
                Dim updates As New AccAppUpdate()
                updates.AppToUpdate = AccAppUpdate.AppToUpdate_Enum.Client
                updates.UpdateCheckForUpdatesDate()

                If updates.IsNewerVersion() Then
                    If ShowMsgBoxYesNoSmall(Me, Environment.NewLine & "There is a newer version of Office Accelerator available." & Environment.NewLine & "(Upgrade from " & updates.InstalledVersion & " to " & updates.LatestVersion & ")" & Environment.NewLine & Environment.NewLine & "Would you like to view the website for installing the update?", Nothing, False, False, False, False) = True Then
                        updates.LaunchUpdateUrl()
                    End If
                Else
                    sMsg = Environment.NewLine & "Office Accelerator is up to date."
                End If
                updates = Nothing
            End If

        Catch ex As Exception
            sMsg = ex.ToString()
        Finally
            ' A message only appears for "up to date" or an exception. Declining either prompt, or
            ' getting the newer-version prompt, leaves sMsg empty.
            If Not String.IsNullOrWhiteSpace(sMsg) Then
                ShowMsgBoxSmall(Me, sMsg, Nothing, False, False)
            End If
        End Try
    End Sub

    Private Sub mnuNewCategory_Click(sender As Object, e As System.EventArgs) Handles mnuNewCategory.Click
        On Error Resume Next
        myCalCatNew(DefaultShowIndex)
    End Sub
    Private Sub mnuNewDayColor_Click(sender As Object, e As System.EventArgs) Handles mnuNewDayColor.Click
        On Error Resume Next
        DayColorKeyNew(Me, DefaultShowIndex)
    End Sub
    Private Sub mnuSetDayColor_Click(sender As Object, e As System.EventArgs) Handles mnuSetDayColor.Click
        On Error Resume Next
        DayColorsEdit(Me, calTrio.FocusDate, -1)
    End Sub
    Private Sub mnuNewTask_Click(sender As Object, e As System.EventArgs) Handles mnuNewTask.Click
        NewTaskNet(Me, calTrio.FocusDate, -1, "", Nothing)
    End Sub
    Private Sub mnuNewAppt_Click(sender As Object, e As System.EventArgs) Handles mnuNewAppt.Click
        ' .Date drops any time on the focus date, so a new appointment starts at 09:00 that day.
        ' The all-day version below uses midnight with the all-day flag set.
        NewApptNet(Me, calTrio.FocusDate.Date.AddHours(9), False, -1, "", Nothing)
    End Sub
    Private Sub mnuNewAllDay_Click(sender As Object, e As System.EventArgs) Handles mnuNewAllDay.Click
        NewApptNet(Me, calTrio.FocusDate.Date, True, -1, "", Nothing)
    End Sub
    Private Sub mnuSearchCal_Click(sender As Object, e As System.EventArgs) Handles mnuSearchCal.Click
        SearchCal(Me)
    End Sub
    Private Sub MFExit_Click(sender As Object, e As System.EventArgs) Handles MFExit.Click
        'Let the user Exit this program

        Dim b As Boolean
        Dim iAns As Boolean

        On Error Resume Next

        ' bCalBusyOn returns the busy state from before this call, and CalBusyOff(iAns) restores
        ' it. Under On Error Resume Next the restore still runs if an earlier step fails.
        iAns = mMainCal2.bCalBusyOn

        'Exit the application
        If gPBUserSettings.PromptOnFileExit = True Then

            'User wants to be prompted before Exit
            b = MyQueryExitApp()

            If b Then
                Me.Refresh()
            End If

        Else
            'User does not want to be prompted, so just 
            'exit without checking for the form to close first.
            b = True
        End If

        If b Then
            ' GracefulExit runs only when the user confirmed or prompting is turned off.
            mMainCal2.GracefulExit(True)
        End If

        Call mMainCal2.CalBusyOff(iAns)

    End Sub
    Private Sub MFStop_Click(sender As Object, e As System.EventArgs) Handles MFStop.Click
        'Stop the current report
        On Error Resume Next

        Dim iAns As Boolean = mMainCal2.bCalBusyOn

        ' The wait cursor covers the cancel, and the busy state is restored afterwards the same
        ' way as in MFExit.
        Cursor.Current = Cursors.WaitCursor

        Call StopPrint()

        mMainCal2.CalBusyOff(iAns)

        Cursor.Current = Cursors.Default
    End Sub
    Public Sub StopPrint()
        On Error Resume Next
        If Not mBackgroundQUAVABEXPrintDoc Is Nothing Then
            mBackgroundQUAVABEXPrintDoc.CancelPrint()
        End If
        ' Print menus are re-enabled even when no print job exists.
        SetPrintMenus(True)
    End Sub

    Private Sub mnuFileClearAutoLogin_Click(s As Object, e As System.EventArgs) Handles mnuFileClearAutoLogin.Click
        Dim iAns As Boolean

        On Error Resume Next

        iAns = mMainCal2.bCalBusyOn()

        'Prompt the user, then clear out the settings.
        If mMainCal2.oaMsgBoxYesNo(Me,
            "Auto Login Settings enable you to start this application without" & Environment.NewLine &
            "having to enter your user name and password." &
            Environment.NewLine & Environment.NewLine &
            "Are you sure you want to clear any saved Auto Login Settings?", "", False) Then

            'Remove the settings.
            Dim clientReg As New AccClientLoginRegistry
            ' Clears all saved auto-login settings, as the prompt says.
            clientReg.ClearRegistrySettings(True, True, True)
        End If

        mMainCal2.CalBusyOff(iAns)
    End Sub
    Private Sub mnuFileClearAutoLoginPW_Click(s As Object, e As System.EventArgs) Handles mnuFileClearAutoLoginPW.Click
        Dim iAns As Boolean

        On Error Resume Next

        iAns = mMainCal2.bCalBusyOn

        'Prompt the user, then clear out the settings.
        If mMainCal2.oaMsgBoxYesNo(Me,
            "This will clear any password you have saved for Auto Login." & Environment.NewLine &
            Environment.NewLine &
            "Are you sure you want to clear any saved Auto Login Password?", "", False) Then

            'Remove the settings.
            Dim clientReg As New AccClientLoginRegistry
            ' Only the third flag is set. Per the prompt, this clears the saved password and
            ' leaves the other auto-login settings in place.
            clientReg.ClearRegistrySettings(False, False, True)
        End If

        mMainCal2.CalBusyOff(iAns)
    End Sub

    Private Sub mnuFile_LoginRecoverySetup_Click(sender As Object, e As EventArgs) Handles mnuFile_LoginRecoverySetup.Click
        myLoginRecoverySetup()
    End Sub
    Private Sub myLoginRecoverySetup()
        Try

            Using f As New frmRedirectLoginRecovery
                f.ShowDialog(Me)
            End Using

        Catch ex As Exception
            mMainCal2.oaMsgBox(Me, ex.ToString)
        End Try

    End Sub

    Private Sub mnuFilePassword_Click(s As Object, e As System.EventArgs) Handles mnuFilePassword.Click
        'Change the user's password.

        On Error Resume Next
        Dim iAns As Boolean
        ' The wait cursor is set before the dialog opens. The busy flag from before is restored
        ' after the dialog closes.
        Cursor.Current = Cursors.WaitCursor
        iAns = mMainCal2.bCalBusyOn()

        Using f As New frmRedirectChangePassword
            f.ShowDialog(Me)
        End Using

        mMainCal2.CalBusyOff(iAns)
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub mnuFilePrintSelectedDay_Click(s As Object, e As System.EventArgs) Handles mnuFilePrintSelectedDay.Click
        PrintDateRange(Me, True)
    End Sub
    Private Sub mPopTaskPrint_Click(sender As Object, e As System.EventArgs) Handles mPopTaskPrint.Click
        'Print a Task
        On Error Resume Next
        PrintTaskNet(Me, msPopupTaskID)
    End Sub
    Private Sub mPopApptPrint_Click(sender As Object, e As System.EventArgs) Handles mPopApptPrint.Click
        'Print an appointment
        On Error Resume Next
        PrintApptNet(Me, msPopupApptID)
    End Sub


    Public Sub mnuPreferences_Click(sender As Object, e As System.EventArgs) Handles mnuPreferences.Click
        'Show the Preferences form
        On Error Resume Next

        Dim uEditedSettings As AccCalUserSettingsNet
        Dim iChangeCount As Integer
        Dim bBusy As Boolean
        ' Arrays sized (20) hold 21 entries, and at most six fields are compared below, so
        ' iChangeCount stays within bounds.
        Dim sFldName(20) As String
        Dim sFldValue(20) As String

        Dim frmPref As frmPrefDisplay3

        bBusy = mMainCal2.bCalBusyOn

        'Replicate the information
        uEditedSettings = New AccCalUserSettingsNet()
        gCalUserSettings.Copy(uEditedSettings)
        uEditedSettings.IsChanged = False

        'Open the model form and set it up
        frmPref = New frmPrefDisplay3()

        ' A nonzero setup result shows the form's error and skips the dialog.
        If frmPref.SetupForm(gCalUserSettings) <> 0 Then
            Call mMainCal2.oaMsgBox(Me, frmPref.ErrorDescription)
            GoTo ExitProc
        End If

        Cursor.Current = Cursors.Default
        ' The cursor is reset first because the modal dialog takes input next.
        frmPref.ShowDialog(Me)

        If frmPref.Saved = False Then
            'Exit if the user pressed cancel
            GoTo ExitProc
        Else
            Call frmPref.SaveForm(uEditedSettings)
        End If

        ' If the dialog was saved with nothing altered, no reminder, reload or phone-book message
        ' is sent.
        If uEditedSettings.IsChanged = False Then
            GoTo ExitProc
        End If

        ' Reminder settings are applied from the edited copy before the global settings are
        ' overwritten.
        Call mySetReminderSettings(uEditedSettings)

        'Prepare to save any that might have changed
        iChangeCount = 0
        ' These comparisons must run before SaveForm(gCalUserSettings) below. After that call the
        ' global settings match uEditedSettings and no change would be found, so the phone book would never
        ' be told.
        With gCalUserSettings
            If .ApptDuration <> uEditedSettings.ApptDuration Then
                sFldName(iChangeCount) = "ApptDuration"
                sFldValue(iChangeCount) = uEditedSettings.ApptDuration.ToString
                iChangeCount = iChangeCount + 1
            End If
            If .ShowDaysFromJan1 <> uEditedSettings.ShowDaysFromJan1 Then
                sFldName(iChangeCount) = "ShowDaysFromJan1"
                sFldValue(iChangeCount) = If(uEditedSettings.ShowDaysFromJan1, "1", "0")
                iChangeCount = iChangeCount + 1
            End If
            If .ShowDaysFromToday <> uEditedSettings.ShowDaysFromToday Then
                sFldName(iChangeCount) = "ShowDaysFromToday"
                sFldValue(iChangeCount) = If(uEditedSettings.ShowDaysFromToday, "1", "0")
                iChangeCount = iChangeCount + 1
            End If
            If .ShowMediumPriority <> uEditedSettings.ShowMediumPriority Then
                sFldName(iChangeCount) = "ShowMediumPriority"
                sFldValue(iChangeCount) = If(uEditedSettings.ShowMediumPriority, "1", "0")
                iChangeCount = iChangeCount + 1
            End If
            If .ShowSubPriority <> uEditedSettings.ShowSubPriority Then
                sFldName(iChangeCount) = "ShowSubPriority"
                sFldValue(iChangeCount) = If(uEditedSettings.ShowSubPriority, "1", "0")
                iChangeCount = iChangeCount + 1
            End If
            If .StartOnMonday <> uEditedSettings.StartOnMonday Then
                sFldName(iChangeCount) = "StartOnMonday"
                sFldValue(iChangeCount) = If(uEditedSettings.StartOnMonday, "1", "0")
                iChangeCount = iChangeCount + 1
            End If
        End With

        'Save any the user changed
        Call frmPref.SaveForm(gCalUserSettings)

        ' The phone book is only told about the listed fields, and only when saving into the
        ' global settings marked them changed. Booleans go out as "1"/"0", and ApptDuration as its
        ' number text.
        If gCalUserSettings.IsChanged Then
            'Redraw the Calendar to update new defaults
            LoadData(calTrio.FocusDate, True, False, False, False, True, False, False, False, False, False, False, False)

            'Inform other apps in the product suite 
            '(pass the list of user settings for Send Message - optional)
            Dim i As Integer
            For i = 0 To iChangeCount - 1
                Call SendMessageToPhoneBook("calusersetting",
                    ApiCredentials.gApiUid, sFldName(i), sFldValue(i))
            Next
        End If


' Every early exit lands here, so the dialog is always disposed and the busy state restored,
' including when SetupForm fails.
ExitProc:
        If Not frmPref Is Nothing Then
            Call frmPref.Dispose()
        End If

        Call mMainCal2.CalBusyOff(bBusy)
    End Sub

    Public Sub mnuToolsCalc_Click(s As Object, e As System.EventArgs) Handles mnuToolsCalc.Click
        MyShowCalculator()
    End Sub
    Public Sub mnuToolsPB_Click(s As Object, e As System.EventArgs) Handles mnuToolsPB.Click
        MyShowPhoneBook(False)
    End Sub
    Private Sub MyShowCalculator()

        On Error Resume Next

        'Locate a current instance or run the MS calculator app

        Cursor.Current = Cursors.WaitCursor

        Dim bFoundApp As Boolean
        Dim sAppName As String
        Dim appObj As clsShellExec3
        Dim sAppTitle As String
        Dim finder As AccAppFinder

        sAppTitle = "calculator"
        sAppName = "calc.exe"

        'Look for the app by it's expected form title
        finder = New AccAppFinder
        ' A nonzero result from the search leaves bFoundApp False, so the failure message below is
        ' shown even though no launch was tried.
        If finder.FindAppByTitle(sAppTitle, True) = 0 Then
            ' A running calculator is only detected, not restored or brought forward.
            If finder.AppIsFound Then
                'Note:  Microsoft calculator does not change its title
                '       when minimized. - so we really have no way to bring
                '       it to the top and restore it if it has been minimized.
                '       unless we look it up by process name.
                bFoundApp = True
            Else
                'Did not find a running instance - try to start app
                appObj = New clsShellExec3
                ' A return of 0 from the launch counts as started.
                If appObj.ShellExecuteOpen2(sAppName, "", "") = 0 Then
                    bFoundApp = True
                End If
            End If
        End If

        Cursor.Current = Cursors.Default
        If Not bFoundApp Then
            mMainCal2.oaMsgBox(Me, "The Calculator could not be started.")
        End If

    End Sub
    Private Sub MyShowPhoneBook(Optional bMinimized As Boolean = False)
        On Error Resume Next
        'Start the Phone Book App
        Dim sAppName As String
        Dim sParams As String = ""
        Dim sAppTitle As String = "Office Accelerator Phone Book"

        sAppName = My.Application.Info.DirectoryPath
        ' Add a trailing separator only when missing, so the exe name is never joined without one
        ' and never gets a doubled one.
        If sAppName.EndsWith("\") = False Then sAppName = sAppName & "\"
        sAppName = sAppName & "oadbook.exe"

        'Store the encrypted default login in the registry
        Dim dlogin As New AccClientDefaultLogin
        With dlogin
            .AccountName = AccLogin4.gSessionWeb.AccountName
            .UserName = AccLogin4.gSessionWeb.UserName
            .UserPW = AccLogin4.gSessionWeb.UserPassword
            ' The login is only passed on the command line when encryption returned 0. Otherwise
            ' the phone book is started with no /DL argument.
            If .CreateEncryptedDefaultLogin() = 0 Then
                sParams = "/NOSAVE /DL=" & .DefaultLogin
            End If
        End With

        If bMinimized Then
            ' /MIN goes in front of any login arguments. For example, "/MIN /NOSAVE /DL=..." when
            ' both apply.
            sParams = "/MIN " & sParams
        End If

        'Look for the app by it's expected form title
        Dim finder As New AccAppFinder
        ' A nonzero result from the search skips both branches, so the phone book is neither found
        ' nor started. When an instance is already running, sParams is not delivered to it.
        If finder.FindAppByTitle(sAppTitle, True) = 0 Then
            If finder.AppIsFound Then
                'Now that we are not including a running instance check
                '   in the clsShellExec object, we do need to look for
                '   a running instance and not start a new one.
            Else
                'Did not find a running instance - start the app
                Dim appObj As New clsShellExec3
                appObj.ShellExecuteOpen2(sAppName, sParams, "")
            End If
        End If
    End Sub


    Public Sub mnuViewDayAppts_Click(sender As Object, e As System.EventArgs) Handles mnuViewDayAppts.Click
        'Show day-view only
        On Error Resume Next
        ' Only reloads when the view actually changes. It must be day mode with appointments shown
        ' and tasks hidden, and if any of these differ the flags are set and the view is forced.
        If mShowMode <> mcShow_Day OrElse mbHideDayTasks = False OrElse mbHideDayAppts = True Then
            mShowMode = mcShow_Day
            mbHideDayAppts = False
            mbHideDayTasks = True
            GotoDayView(True)
        End If
    End Sub
    Public Sub mnuViewDayTasks_Click(sender As Object, e As System.EventArgs) Handles mnuViewDayTasks.Click
        'Show day-with-tasks view only
        On Error Resume Next
        ' Mirror of the appointments-only case: day mode with tasks shown and appointments hidden.
        If mShowMode <> mcShow_Day OrElse mbHideDayAppts = False OrElse mbHideDayTasks = True Then
            mShowMode = mcShow_Day
            mbHideDayAppts = True
            mbHideDayTasks = False
            GotoDayView(True)
        End If
    End Sub
    Public Sub mnuViewDay_Click(sender As Object, e As System.EventArgs) Handles mnuViewDay.Click
        GotoDayViewAll()
    End Sub
    Private Sub GotoDayViewAll()
        'Goto the day-with-appointments and tasks view
        On Error Resume Next
        ' If either part was hidden, both are shown and the view is forced to reload. Otherwise it
        ' only switches mode when not already in day view.
        If mbHideDayAppts OrElse mbHideDayTasks Then
            mbHideDayTasks = False
            mbHideDayAppts = False
            GotoDayView(True)
        Else
            GotoDayView(False)
        End If
    End Sub
    Private Sub GotoDayView(Optional ByVal bForceView As Boolean = False)
        On Error Resume Next

        'Switch to Day view
        If bForceView OrElse mShowMode <> mcShow_Day Then
            mShowMode = mcShow_Day

            'Reload the data
            mlShowUidCount = 1
            LoadData(calTrio.FocusDate, True, False, True, False, True, True, True, True, False, False, False, False)

            'Redisplay
            RedisplayAll(False)
        End If
    End Sub

    Public Sub mnuViewMonth_Click(sender As Object, e As System.EventArgs) Handles mnuViewMonth.Click
        GotoMonthView()
    End Sub
    Private Sub GotoMonthView()
        'Switch to Month view
        On Error Resume Next

        If mShowMode <> mcShow_Month Then
            mShowMode = mcShow_Month

            'Reload the data
            LoadData(calTrio.FocusDate, True, False, True, False, True, True, True, True, False, False, False, False)

            'Redisplay
            RedisplayAll(False)
        End If
    End Sub
    Public Sub mnuViewNextDay_Click(sender As Object, e As System.EventArgs) Handles mnuViewNextDay.Click
        'Move to the next day in the application
        On Error Resume Next
        calTrio.MoveDays(1)
    End Sub
    Public Sub mnuViewNextMonth_Click(sender As Object, e As System.EventArgs) Handles mnuViewNextMonth.Click
        'Move to the next month in the application
        On Error Resume Next
        calTrio.MoveMonths(1)
    End Sub
    Public Sub mnuViewNextWeek_Click(sender As Object, e As System.EventArgs) Handles mnuViewNextWeek.Click
        'Move to the next week in the application
        On Error Resume Next
        calTrio.MoveWeeks(1)
    End Sub
    Public Sub mnuViewPrevDay_Click(sender As Object, e As System.EventArgs) Handles mnuViewPrevDay.Click
        'Move to the previous day in the application
        On Error Resume Next
        calTrio.MoveDays(-1)
    End Sub

    Public Sub mnuViewPrevMonth_Click(sender As Object, e As System.EventArgs) Handles mnuViewPrevMonth.Click
        'Move to the previous month in the application
        On Error Resume Next
        calTrio.MoveMonths(-1)
    End Sub
    Public Sub mnuViewPrevWeek_Click(sender As Object, e As System.EventArgs) Handles mnuViewPrevWeek.Click
        'Move to the previous week in the application
        On Error Resume Next
        calTrio.MoveWeeks(-1)
    End Sub
    Public Sub mnuViewRefresh_Click(sender As Object, e As System.EventArgs) Handles mnuViewRefresh.Click
        'Reload the current calendar information
        On Error Resume Next

        Cursor.Current = Cursors.WaitCursor

        LoadData(calTrio.FocusDate, True, True, True, True, True, False, False, False, False, False, False, False)

        Cursor.Current = Cursors.Default
    End Sub
    Public Sub mnuViewToday_Click(sender As Object, e As System.EventArgs) Handles mnuViewToday.Click
        'Move to today
        On Error Resume Next

        ' Forces day mode before moving focus. Unlike GotoDayView, no reload or redisplay is
        ' called from here.
        mShowMode = mcShow_Day

        SetFocusDate(Now.Date, False)
    End Sub
    Public Sub mnuViewTomorrow_Click(sender As Object, e As System.EventArgs) Handles mnuViewTomorrow.Click
        'Move to tomorrow
        On Error GoTo DisplayError
        Dim dDate As Date

        mShowMode = mcShow_Day

        dDate = Now.Date.AddDays(1)
        ' Clamp the target date into 1900–2099 before moving focus. Any error jumps to
        ' DisplayError, which does nothing, so failures are silent.
        If dDate.Year < 1900 Then
            dDate = New Date(1900, 1, 1)
        ElseIf dDate.Year > 2099 Then
            dDate = New Date(2099, 12, 31)
        End If

        SetFocusDate(dDate, False)
        Exit Sub

DisplayError:
    End Sub
    Public Sub mnuViewWeek_Click(sender As Object, e As System.EventArgs) Handles mnuViewWeek.Click
        GotoWeekView()
    End Sub
    Private Sub GotoWeekView()
        'Switch to Week view
        On Error Resume Next

        If mShowMode <> mcShow_Week Then
            mShowMode = mcShow_Week

            'Reload the data
            LoadData(calTrio.FocusDate, True, False, True, False, True, True, True, True, False, False, False, False)

            'Redisplay
            RedisplayAll(False)
        End If
    End Sub

    Public Sub mnuViewSplitAt50_Click(sender As Object, e As System.EventArgs) Handles mnuViewSplitAt50.Click
        'Split the window at 50% - timed over all-day 
        On Error Resume Next
        ' The split command does nothing outside day view.
        If mShowMode = mcShow_Day Then
            ' Data is only reloaded when something was hidden. If both were already shown, only
            ' the panels are reopened.
            If mbHideDayAppts Or mbHideDayTasks Then
                'Reload the data
                mbHideDayAppts = False
                mbHideDayTasks = False
                LoadData(calTrio.FocusDate, False, False, False, False, True, False, False, False, False, False, False, False)
            End If

            'Reopen the split areas
            With SplitDayView
                .Panel1Collapsed = False
                .Panel2Collapsed = False
                ' Splitter goes to half of the two panel widths minus the splitter width. For
                ' example, panels 400 and 396 with a 4-pixel splitter give (796 - 4) / 2 = 396.
                .SplitterDistance = CInt((.Panel1.Width + .Panel2.Width - .SplitterWidth) / 2)
            End With
        End If
    End Sub
    Public Sub mnuViewYear_Click(sender As Object, e As System.EventArgs) Handles mnuViewYear.Click
        GotoYearView()
    End Sub
    Private Sub GotoYearView()
        'Switch to year view
        On Error Resume Next

        If mShowMode <> mcShow_Year Then
            mShowMode = mcShow_Year

            'Reload the data
            LoadData(calTrio.FocusDate, True, False, True, False, True, True, True, True, False, False, False, False)

            'Redisplay
            RedisplayAll(False)
        End If
    End Sub
    Private Function LoadYear(dDate As Date, ByRef sError As String) As Integer
        'Load calendar information into this year
        On Error GoTo ErrorHandler
        Dim lYear As Integer
        sError = ""

        lYear = dDate.Year

        ' True is passed through to the year control along with the default show uid.
        LoadYear = rbCalYear1.LoadYear(lYear, DefaultShowUid, True)

        If LoadYear <> 0 Then
            sError = rbCalYear1.ErrorDescription
        End If

CleanUp:
        On Error Resume Next
        Exit Function

ErrorHandler:
        sError = Err.Description
        ' A thrown error returns -234 with the error text in sError. A nonzero result from the
        ' control also fills sError, from its ErrorDescription.
        LoadYear = -234
        Resume CleanUp
    End Function
    Private Function ShowYear() As Integer
        'Show this year's calendar information
        On Error GoTo ErrorHandler

        ' Outside year mode nothing is drawn and the function returns 0. Any error returns -423.
        If mShowMode = mcShow_Year Then
            rbCalYear1.StartOnMonday = gCalUserSettings.StartOnMonday
            ShowYear = rbCalYear1.ShowYear
        End If

CleanUp:
        On Error Resume Next
        Exit Function

ErrorHandler:
        ShowYear = -423
        Resume CleanUp
    End Function
    Private Function LoadMonth(dDate As Date, sByUid As String, ByRef sError As String) As Integer
        'Load calendar information into this month
        On Error GoTo ErrorHandler
        sError = ""

        ' The category for the default show must be set before LoadMonth so the month loads with
        ' it.
        rbCalMonth1.ShowCatID = msShowCatID(DefaultShowIndex)
        LoadMonth = rbCalMonth1.LoadMonth(dDate, ApiCredentials.gApiUid, DefaultShowUid, True)

        If LoadMonth <> 0 Then
            sError = rbCalMonth1.ErrorDescription
        End If

CleanUp:
        On Error Resume Next
        Exit Function

ErrorHandler:
        sError = Err.Description
        ' Same -234 code as LoadYear. sError carries the message.
        LoadMonth = -234
        Resume CleanUp
    End Function
    Private Function ShowMonth() As Integer
        'Show this month's calendar information
        On Error GoTo ErrorHandler

        ' Outside month mode nothing is drawn and the function returns 0. Any error returns -424.
        If mShowMode = mcShow_Month Then
            rbCalMonth1.StartOnMonday = gCalUserSettings.StartOnMonday
            ShowMonth = rbCalMonth1.ShowMonth
        End If

CleanUp:
        On Error Resume Next
        Exit Function

ErrorHandler:
        ShowMonth = -424
        Resume CleanUp
    End Function
    Private Sub mPopApptCopy_Click(sender As Object, e As System.EventArgs) Handles mPopApptCopy.Click
        'Prepare to Copy an Appointment from one date to another
        MoveApptNet(Me, msPopupApptID, True)
    End Sub
    Private Sub MPopApptClipboard_Click(sender As Object, e As System.EventArgs) Handles mPopApptClipboard.Click
        'Place an appointment onto the clipboard
        CopyApptToClipboardNet(Me, msPopupApptID)
    End Sub
    Private Sub mPopApptDelete_Click(sender As Object, e As System.EventArgs) Handles mPopApptDelete.Click
        'Delete this appointment from the database
        DeleteApptNet(Me, msPopupApptID, True, True)
    End Sub
    Private Sub mPopApptMove_Click(sender As Object, e As System.EventArgs) Handles mPopApptMove.Click
        'Prepare to Move an Appointment from one date to another
        MoveApptNet(Me, msPopupApptID, False)
    End Sub
    Private Sub mPopApptStatusNone_Click(sender As Object, e As System.EventArgs) Handles mPopApptStatusNone.Click
        'Set the Appointment status to none
        SetApptStatusNet(Me, msPopupApptID, CalStatus.NoStatus)
    End Sub
    Private Sub mPopApptStatusDone_Click(sender As Object, e As System.EventArgs) Handles mPopApptStatusDone.Click
        'Set the Appointment status to completed
        SetApptStatusNet(Me, msPopupApptID, CalStatus.Done)
    End Sub
    Private Sub mPopApptStatusRescheduled_Click(sender As Object, e As System.EventArgs) Handles mPopApptStatusRescheduled.Click
        'Set the Appointment status to rescheduled
        SetApptStatusNet(Me, msPopupApptID, CalStatus.Rescheduled)
    End Sub
    Private Sub mPopApptStatusCanceled_Click(sender As Object, e As System.EventArgs) Handles mPopApptStatusCanceled.Click
        'Set the Appointment status to canceled
        SetApptStatusNet(Me, msPopupApptID, CalStatus.Cancelled)
    End Sub
    Private Sub mPopApptStatusConfirmed_Click(sender As Object, e As System.EventArgs) Handles mPopApptStatusConfirmed.Click
        'Set the Appointment status to confirmed
        SetApptStatusNet(Me, msPopupApptID, CalStatus.Confirmed)
    End Sub
    Private Sub mPopApptStatusUnconfirmed_Click(sender As Object, e As System.EventArgs) Handles mPopApptStatusUnconfirmed.Click
        'Set the Appointment status to unconfirmed
        SetApptStatusNet(Me, msPopupApptID, CalStatus.Unconfirmed)
    End Sub
    Private Sub mPopApptStatusNoShow_Click(sender As Object, e As System.EventArgs) Handles mPopApptStatusNoShow.Click
        'Set the Appointment status to no-show
        SetApptStatusNet(Me, msPopupApptID, CalStatus.NoShow)
    End Sub

    Private Sub mPopTaskAssign_Click(sender As Object, e As System.EventArgs) Handles mPopTaskAssign.Click
        'Prepare to transfer a task to a new calendar
        ReassignTaskNet(Me, msPopupTaskID, Nothing, -1)
    End Sub
    Private Sub mPopApptAssign_Click(sender As Object, e As System.EventArgs) Handles mPopApptAssign.Click
        'Prepare to transfer an appointment to a new calendar
        ReassignApptNet(Me, msPopupApptID, Nothing, -1)
    End Sub

    Private Sub mPopTaskCopy_Click(sender As Object, e As System.EventArgs) Handles mPopTaskCopy.Click
        'Prepare to Copy a Task from one date to another
        MoveTaskNet(Me, msPopupTaskID, True)
    End Sub
    Private Sub MPopTaskClipboard_Click(sender As Object, e As System.EventArgs) Handles mPopTaskClipboard.Click
        'Place a Task onto the clipboard
        CopyTaskToClipboardNet(Me, msPopupTaskID)
    End Sub
    Private Sub mPopTaskDelete_Click(sender As Object, e As System.EventArgs) Handles mPopTaskDelete.Click
        'Delete this Task from the database
        DeleteTaskNet(Me, msPopupTaskID, True, True)
    End Sub
    Private Sub mPopTaskMove_Click(sender As Object, e As System.EventArgs) Handles mPopTaskMove.Click
        'Prepare to Move a Task from one date to another
        MoveTaskNet(Me, msPopupTaskID, False)
    End Sub
    Private Sub mPopTaskPriHigh_Click(sender As Object, e As System.EventArgs) Handles mPopTaskPriHigh.Click
        'Set the task priority to high
        SetTaskPriorityNet(Me, msPopupTaskID, True, False)
    End Sub
    Private Sub mPopTaskPriLow_Click(sender As Object, e As System.EventArgs) Handles mPopTaskPriLow.Click
        'Set the task priority to low
        SetTaskPriorityNet(Me, msPopupTaskID, False, True)
    End Sub
    Private Sub mPopTaskPriMed_Click(sender As Object, e As System.EventArgs) Handles mPopTaskPriMed.Click
        'Set the task priority to medium
        SetTaskPriorityNet(Me, msPopupTaskID, False, False)
    End Sub

    Private Sub mPopTaskDone_Click(sender As Object, e As System.EventArgs) Handles mPopTaskDone.Click
        'Set the task complete status to done
        SetTaskIsDoneNet(Me, msPopupTaskID, True, Now)
    End Sub
    Private Sub mPopTaskNotDone_Click(sender As Object, e As System.EventArgs) Handles mPopTaskNotDone.Click
        'Set the task complete status to not done
        SetTaskIsDoneNet(Me, msPopupTaskID, False, Now)
    End Sub

    Private Sub mPopTaskConvertToAppt_Click(sender As Object, e As System.EventArgs) Handles mPopTaskConvertToAppt.Click
        'Convert a task to an appointment
        MoveTaskToAppt(Me, msPopupTaskID, calTrio.FocusDate.AddHours(9), False, False, Nothing)
    End Sub
    Private Sub mPopTaskConvertToAllDay_Click(sender As Object, e As System.EventArgs) Handles mPopTaskConvertToAllDay.Click
        'Convert a task to an all day appointment
        MoveTaskToAppt(Me, msPopupTaskID, calTrio.FocusDate, True, False, Nothing)
    End Sub
    Private Sub mPopApptConvertToTask_Click(sender As Object, e As System.EventArgs) Handles mPopApptConvertToTask.Click
        'Convert an appointment to a task
        MoveApptToTask(Me, msPopupApptID, calTrio.FocusDate, False, Nothing)
    End Sub

    Private Sub mPrintDateRange_Click(sender As Object, e As System.EventArgs) Handles mPrintDateRange.Click
        PrintDateRange(Me, False)
    End Sub
    Private Sub mPrintMonths_Click(sender As Object, e As System.EventArgs) Handles mPrintMonths.Click
        'Print the displayed months
        PrintMonths(Me)
    End Sub
    Public Sub MessageShow(ByVal sMsg As String)
        'Display the wait message
        On Error Resume Next

        cmdMessage.Text = sMsg

        ' Centres the message on the form with integer division. BoundsSpecified.Location means
        ' the 0, 0 size arguments are ignored.
        cmdMessage.SetBounds((GDIForm.ScaleWidth(Me) - cmdMessage.Width) \ 2,
            (GDIForm.ScaleHeight(Me) - cmdMessage.Height) \ 2, 0, 0,
            BoundsSpecified.Location)

        cmdMessage.BringToFront()
        cmdMessage.Visible = True
        ' The first display repaints the whole form. MessageUpdate repaints only the button.
        Me.Refresh()
    End Sub
    Public Sub MessageUpdate(ByVal sMsg As String)
        'Display an updated version of the wait message
        On Error Resume Next

        cmdMessage.Text = sMsg
        cmdMessage.SetBounds((GDIForm.ScaleWidth(Me) - cmdMessage.Width) \ 2,
            (GDIForm.ScaleHeight(Me) - cmdMessage.Height) \ 2, 0, 0,
            BoundsSpecified.Location)
        cmdMessage.BringToFront()
        cmdMessage.Visible = True
        ' Only the button is repainted, which is enough when just the text changes.
        cmdMessage.Refresh()
    End Sub
    Public Sub MessageHide()
        'Hide the wait message
        On Error Resume Next

        cmdMessage.Visible = False
    End Sub
    Private Sub rbWebAppt_Dropped(X As Integer, Y As Integer, sDroppedData As String, bIsCopy As Boolean, sDroppedOnLink As String) Handles rbWebAppt.Dropped
        WebApptDropped(Me, X, Y, sDroppedData, bIsCopy, sDroppedOnLink)
    End Sub
    Private Sub rbWebAppt_DragStart2(sDragItemText As String) Handles rbWebAppt.DragStart2
        On Error Resume Next
        ' Both copy and move are allowed, and the drop handlers receive bIsCopy to tell them
        ' apart.
        rbWebAppt.DoDragDrop(sDragItemText, DragDropEffects.Copy Or DragDropEffects.Move)
    End Sub

    Private Sub rbWebColorKey_DragStart2(sDragItemText As String) Handles rbWebColorKey.DragStart2
        On Error Resume Next
        rbWebColorKey.DoDragDrop(sDragItemText, DragDropEffects.Copy Or DragDropEffects.Move)
    End Sub

    Private Sub rbWebColumn0_Dropped(X As Integer, Y As Integer, sDroppedData As String, bIsCopy As Boolean, sDroppedOnLink As String) Handles rbWebColumn0.Dropped
        ' The column index passed on must match the control, 0 to 3, for WebColumnDropped to place
        ' the item.
        Call WebColumnDropped(Me, rbWebColumn0, 0, X, Y, sDroppedData, bIsCopy, sDroppedOnLink)
    End Sub
    Private Sub rbWebColumn1_Dropped(X As Integer, Y As Integer, sDroppedData As String, bIsCopy As Boolean, sDroppedOnLink As String) Handles rbWebColumn1.Dropped
        Call WebColumnDropped(Me, rbWebColumn1, 1, X, Y, sDroppedData, bIsCopy, sDroppedOnLink)
    End Sub
    Private Sub rbWebColumn2_Dropped(X As Integer, Y As Integer, sDroppedData As String, bIsCopy As Boolean, sDroppedOnLink As String) Handles rbWebColumn2.Dropped
        Call WebColumnDropped(Me, rbWebColumn2, 2, X, Y, sDroppedData, bIsCopy, sDroppedOnLink)
    End Sub
    Private Sub rbWebColumn3_Dropped(X As Integer, Y As Integer, sDroppedData As String, bIsCopy As Boolean, sDroppedOnLink As String) Handles rbWebColumn3.Dropped
        Call WebColumnDropped(Me, rbWebColumn3, 3, X, Y, sDroppedData, bIsCopy, sDroppedOnLink)
    End Sub

    Private Sub rbWebColumn0_DragStart2(sDragItemText As String) Handles rbWebColumn0.DragStart2
        On Error Resume Next
        rbWebColumn0.DoDragDrop(sDragItemText, DragDropEffects.Copy Or DragDropEffects.Move)
    End Sub
    Private Sub rbWebColumn1_DragStart2(sDragItemText As String) Handles rbWebColumn1.DragStart2
        On Error Resume Next
        rbWebColumn1.DoDragDrop(sDragItemText, DragDropEffects.Copy Or DragDropEffects.Move)
    End Sub
    Private Sub rbWebColumn2_DragStart2(sDragItemText As String) Handles rbWebColumn2.DragStart2
        On Error Resume Next
        rbWebColumn2.DoDragDrop(sDragItemText, DragDropEffects.Copy Or DragDropEffects.Move)
    End Sub
    Private Sub rbWebColumn3_DragStart2(sDragItemText As String) Handles rbWebColumn3.DragStart2
        On Error Resume Next
        rbWebColumn3.DoDragDrop(sDragItemText, DragDropEffects.Copy Or DragDropEffects.Move)
    End Sub

    Private Sub rbWebTask_Dropped(X As Integer, Y As Integer, sDroppedData As String, bIsCopy As Boolean, sDroppedOnLink As String) Handles rbWebTask.Dropped
        WebTaskDropped(Me, X, Y, sDroppedData, bIsCopy, sDroppedOnLink)
    End Sub
End Class
End Namespace
