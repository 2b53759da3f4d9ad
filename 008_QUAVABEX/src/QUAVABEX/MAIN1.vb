Namespace QUAVABEX
''' <summary>
''' Startup, shutdown and message box helpers for the phone book. Step functions return 0 for
''' success and a nonzero code for failure, and each later step runs only while that code is still
''' 0.
''' </summary>
Module MAIN1

    'logger app (formsListener) REALLY needs to open quick to catch a call
    'if really delayed, you start missing calls
    ' - caching login info works but ONLY if in membership mode
    ' - if contact logs in, you have to look up member again to determine that they are still a contact
    '   - except you have to cache contact info also
    'using a windows service to cache info was rejected.
    'saving config files was rejected (for a variety of reasons) I think
    'update blr file to track allowloggedinpwdchange - so login info in blr file is always uptodate
    '   - don't need to save individual email/pwd cache files
    '   - it you use the individual email/pwd (password passed in) - and your blr now must match
    '     the only blr field that can change after that is expire date
    '     - login - using cached (email/pwd) login request must passed proper combination
    '       expiredate - config file hash for email/pwd must also be updated
    'membership login - has to use IP autologin caching only
    '                       fails if IP is disallowed (OK) or TCPS site requires https://

    'cache login info
    '   - the blr file for contacts can store the pwd for the contact only.
    'cache user settings
    'main app - continue if login from cached info fails
    'formsListener - don't continue, log error and do nothing
    Public gDbmainFrm As DbmainFrm
    Public gBootstrap4 As Boolean   'form classes are bootstrap 4
    Public Const constAppTitle As String = "Office Accelerator Phone Book"
    Public Const accPBStatus_Normal As String = "NORMAL"   '= Val(ltNormal)
    Public Const accPBStatus_Busy As String = "BUSY"       '= Val(ltBusy)

    ''' <summary>
    ''' Any nonzero code from myMainLogin closes all forms, including negative codes, because the
    ''' Integer is tested as a Boolean.
    ''' </summary>
    Public Sub MainLogin()
        'start point for oadbook for login event
        On Error Resume Next
        Dim nrc As Integer = myMainLogin()
        If nrc Then
            CloseAllForms()
        End If
    End Sub
    ''' <summary>
    ''' Follows the same rule as MainLogin: any nonzero code from myMainStartup closes all forms.
    ''' </summary>
    Public Sub MainStartup()
        'start point for oadbook for startup event
        On Error Resume Next
        Dim nrc As Integer = myMainStartup()
        If nrc Then
            CloseAllForms()
        End If
    End Sub
    ''' <summary>
    ''' End stops the process at once, so no code after a call to myEnd runs.
    ''' </summary>
    Public Sub myEnd()
        On Error Resume Next
        End
    End Sub

    ''' <summary>
    ''' Possible codes are -1 for a wrong exe name or a missing "cs" folder, -2 when another
    ''' instance is running, the code from CheckForValidDate or LoginWeb, and -946 for an unexpected
    ''' error. A failure after a successful login logs out again.
    ''' </summary>
    Private Function myMainLogin() As Integer
        'return 0 = success (get to main form and show it)
        ShowDebug("=== MainLogin Start ===")
        On Error GoTo handler
        Dim nrc As Integer = 0
        Dim sError As String = ""
        Dim bLoggedIn As Boolean = False


        Dim sAutoUser As String = ""
        Dim sAutoPwd As String = ""
        Dim sAutoLoginKey As String = ""


        Randomize()

        Cursor.Current = Cursors.WaitCursor
        Dim args() As String = Environment.GetCommandLineArgs()
        Dim bRestart As Boolean = False
        Dim bIgnorePrev As Boolean = False
        Dim bIsQuavabex As Boolean = False
        Dim bNoSave As Boolean = False
        Dim bAutoLogin As Boolean = False

        ' args(0) is the program path, so switches are only read when at least one more argument
        ' was given.
        If args.Length > 1 Then
            'this(should be only) param is lgi or plgi file
            bRestart = CommandLineArgBool(args, "/RESTART")
            bIgnorePrev = CommandLineArgBool(args, "/IGNOREPREV")
            bIsQuavabex = CommandLineArgBool(args, "/QUAVABEX")                      ' enabe features like autocache login
            bNoSave = CommandLineArgBool(args, "/NOSAVE")

            bAutoLogin = CommandLineArgDefaultLogin(args, sAutoUser, sAutoPwd, sAutoLoginKey)
            ' ignore.txt beside the exe works like /IGNOREPREV, but it is only looked for when
            ' some argument was passed.
            If Not bIgnorePrev Then
                bIgnorePrev = System.IO.File.Exists(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "ignore.txt"))
            End If
        End If

        If nrc = 0 Then
            Dim sMyEXEName As String
            ' ToUpper makes the name check case-insensitive, so "oadbook.exe" and "OADBOOK.EXE"
            ' both pass.
            sMyEXEName = My.Application.Info.AssemblyName.ToUpper & ".EXE"
            If sMyEXEName <> "OADBOOK.EXE" Then
                nrc = -1
            End If
            If nrc Then
                Dim sMsg As String
                sMsg = "This application must be called 'Oadbook.exe' to run properly." & Environment.NewLine & "This application is currently called '" & My.Application.Info.AssemblyName & "'" & Environment.NewLine & " and is located in " & My.Application.Info.DirectoryPath

                oaMsgBoxOnTop(Nothing, sMsg)
            End If
        End If
        If nrc = 0 Then
            ' The "cs" subfolder of the exe folder marks a valid install. Without it startup stops
            ' with -1.
            Dim sPath As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "cs")

            If Not System.IO.Directory.Exists(sPath) Then
                oaMsgBoxOnTop(Nothing, "This application is not running from a valid installation folder.")
                nrc = -1
            End If
        End If
        If nrc = 0 Then
            'since dependency checks use the reg keys, we HAVE to verify that the entries exist.
            Dim oReg3 As New clsRegistry2
            Dim sRegPathValue As String = ""
            Dim sKeyName As String
            With oReg3
                .SetKeyRootToCurrentUser()
                'for some reason HKCU entry is gone sometimes, AFTER QUAVABEX has been configured properly
                'not sure why. Restoring it so it won't keep asking for secure backup password
                sKeyName = "Software\Contoso Works\Office Accelerator"
                .GetKeyValue(sKeyName, "Path", sRegPathValue, "")
                ' The value is only written when it is empty. An existing Path that points
                ' elsewhere is left unchanged.
                If sRegPathValue.Length = 0 Then
                    sRegPathValue = My.Application.Info.DirectoryPath
                    Call .SetKeyValue(sKeyName, "Path", sRegPathValue)
                End If
            End With

            With oReg3
                .SetKeyRootToCurrentUser()
                'for some reason HKCU entry is gone sometimes, AFTER QUAVABEX has been configured properly
                'not sure why. Restoring it so it won't keep asking for secure backup password
                sKeyName = "Software\VB and VBA Program Settings\Contoso Works\Office Accelerator"
                ' sRegPathValue is reused from the first key, but GetKeyValue resets it with the
                ' "" default before it is tested.
                .GetKeyValue(sKeyName, "Path", sRegPathValue, "")
                If sRegPathValue.Length = 0 Then
                    sRegPathValue = My.Application.Info.DirectoryPath
                    Call .SetKeyValue(sKeyName, "Path", sRegPathValue)
                End If
            End With
        End If

        If nrc = 0 Then
            ' /RESTART bypasses this check because a restarted copy is launched while the old
            ' process is still exiting. If another process with the same name is found, its window
            ' is looked up by title and this start ends with -2.
            If Not bIgnorePrev AndAlso myAppPrevInstance() And Not bRestart Then
                Dim oAppFinder As New AccAppFinder
                oAppFinder.FindAppByTitle(constAppTitle, True)
                nrc = -2
            End If
        End If
        If nrc = 0 Then
            nrc = CheckForValidDate()
        End If
        If nrc = 0 Then
            ApiHttpClient.InitializeHttpClient()
        End If
        If nrc = 0 Then
            Cursor.Current = Cursors.Default
            Dim lStartTimer As Int32 = 100
            If bIsQuavabex Then lStartTimer = 1100
            Dim bLoginOption As Boolean = False
            ' The argument just before bLoginOption is False whenever /QUAVABEX or /NOSAVE was
            ' given.
            nrc = AccLogin4.LoginWeb(lStartTimer _
                    , My.Application.Info.Version.Revision _
                    , Not bAutoLogin, sAutoUser, sAutoPwd, sAutoLoginKey _
                    , True, True, "Office Accelerator Phone Book Login", True, 3, Not (bIsQuavabex Or bNoSave), bLoginOption)
            If nrc = 0 Then
                ' This is set only after a successful login, so cleanup logs out only a session
                ' that this call opened.
                bLoggedIn = True
                Cursor.Current = Cursors.WaitCursor
            End If
        End If
        If nrc = 0 Then             'bypass if we know it's not a valid app_prev_run value
            ' The previous-session check is skipped on /RESTART.
            If AccLogin4.gCurrentUser.UserWasLoggedIn And Not bRestart Then
                Dim AccPrevSession As New AccPrevSession
                AccPrevSession.PreviousSessionFound(AccLogin4.gCurrentUser.AccountName, AccLogin4.gCurrentUser.IsUserType_QUAVABEX)
            End If
        End If

cleanup:
        On Error Resume Next
        'unload forms in a particular order
        'unloading is done in this module
        If nrc Then
            If bLoggedIn Then
                AccLogin4.LogoutWeb()
            End If
        End If
        Cursor.Current = Cursors.Default
        myMainLogin = nrc
        Exit Function
' The handler shows the error and returns -946. Resume cleanup still runs the logout.
handler:
        sError = Err.Description & " (Login Error=" & Err.Number.ToString & ", " & Err.Source & ")"
        nrc = -946      'hard code number
        oaMsgBoxOnTop(Nothing, sError)
        Resume cleanup
    End Function
    ''' <summary>
    ''' The update check date is stored before the version comparison and the prompt, so a declined
    ''' or failed check still counts as done. All errors are swallowed and return False.
    ''' </summary>
    Private Function myAutoUpdate() As Boolean
        '2/6/08 - autoupdate is Ok (new version of UX has been distributed and everything is working)
        'returns true if a new version of oadbook is downloading - app needs to exit

        Dim bDownloadStarted As Boolean = False
        Try
            Dim oUpdate As New AccAppUpdate
            oUpdate.AppToUpdate = AccAppUpdate.AppToUpdate_Enum.Client
            If oUpdate.IsTimeToCheckForUpdates() Then
                oUpdate.UpdateCheckForUpdatesDate()
                If oUpdate.IsNewerVersion() Then
                    If oaMsgBoxYesNoOnTop(Nothing, "There is a newer version of Office Accelerator available." & Environment.NewLine & "(Upgrade from " & oUpdate.InstalledVersion & " to " & oUpdate.LatestVersion & ")" & Environment.NewLine & Environment.NewLine & "Would you like to view the website for installing the update?") Then
                        bDownloadStarted = True
                        oUpdate.LaunchUpdateUrl()
                    End If
                End If
            End If
            oUpdate = Nothing
        Catch
        End Try
        Return bDownloadStarted

    End Function
    ''' <summary>
    ''' The possible codes are the code from InitializePB or InitialSearch, or -888 for an
    ''' unexpected error. Resume Next continues after the failing line: the rest of that block still
    ''' runs, and every later "If nrc = 0" block is skipped.
    ''' </summary>
    Private Function myMainStartup() As Integer
        'return 0 = success (get to main form and show it)
        ShowDebug("=== MainStartup Start ===")
        On Error GoTo handler
        Dim nrc As Integer = 0
        Dim sError As String = ""
        Cursor.Current = Cursors.WaitCursor

        Dim bIsQuavabex As Boolean = False
        Dim bMinOnStartup As Boolean = False
        Dim bAutoUpdate As Boolean = False          'true if autoupdate starts

        Dim bIsQuavabexUser As Boolean = False
        Dim bAdvancedMode As Boolean

        Dim args() As String = Environment.GetCommandLineArgs()
        If args.Length > 1 Then
            'this(should be only) param is lgi or plgi file
            bIsQuavabex = CommandLineArgBool(args, "/QUAVABEX")
            bAdvancedMode = CommandLineArgBool(args, "/ADVANCED")
            bMinOnStartup = CommandLineArgBool(args, "/MINIMIZE") OrElse CommandLineArgBool(args, "/MIN")
        End If

        If nrc = 0 Then
            'an accountname of BDSTEST or ZZBBtest is a signal to us to force onto the TEST version, regardless of what the user is 
            'currently set to
            'for these accounts, this version of the program will automatically use connection parameters for the TEST version
            'as stored in the windows registry
            Select Case AccLogin4.gCurrentUser.AccountName.ToLower()
                Case "bdstest", "zzbbtest", "testuserone", "testusertwo", "oademo"
                    'leave things as they are
                Case "testuserbooks"
                    'force live connection parameters
                    bIsQuavabex = False
            End Select

            bIsQuavabexUser = AccLogin4.gCurrentUser.IsUserType_QUAVABEX
        End If
        ShowDebug("PB_Startup DONE RestoreBlr")
        If nrc = 0 Then
            'create form instance here
            gDbmainFrm = New DbmainFrm
            gDbmainFrm.SetupForm()

            'requery allows other dbmain documents to be printed BEFORE reports printing caches a 'preparing document list'
            gDbmainFrm.ApiPhoneBookDDE.CommandDoneStatus = -1

            ' The form is shown but disabled. It is enabled again only when every step succeeds.
            gDbmainFrm.Show()
            gDbmainFrm.Enabled = False
        End If


        If nrc = 0 Then
            If gDbmainFrm.Visible Then gDbmainFrm.Refresh()
            nrc = gDbmainFrm.InitializePB(bAdvancedMode)
        End If

        If nrc = 0 Then
            If Not bIsQuavabexUser Then
                If gPBUserSettings.IsUpdates_Every2Weeks() Then
                    If gDbmainFrm.Visible Then gDbmainFrm.Refresh()
                    ' A True result does not stop startup. It only suppresses the login recovery
                    ' prompt below.
                    bAutoUpdate = myAutoUpdate()
                End If
            End If
        End If
        If nrc = 0 Then
            If Not bAutoUpdate Then
                If Not AccLogin4.gCurrentUser.IsLoginRecoveryDisabled Then
                    If Not bIsQuavabexUser Then
                        Dim oRecover As New AccLoginRecovery
                        If oRecover.IsTimeToSetup() Then
                            ' The check date is stored before the dialog, so closing the dialog
                            ' without confirming does not bring it back until the next check is
                            ' due.
                            oRecover.UpdateCheckDate()
                            Using frm As New frmRedirectLoginRecoveryStartup
                                Dim rc As Integer = frm.SetupForm()
                                If rc = 0 AndAlso Not frm.IsAlreadyConfirmed Then
                                    frm.ShowDialog(gDbmainFrm)
                                End If
                            End Using
                        End If
                    End If

                End If
            End If
        End If
        If nrc = 0 Then
            With gDbmainFrm
                nrc = .InitialSearch()
                ' sError is shown in cleanup after the logout.
                If nrc Then sError = .ErrorDescription
            End With
        End If
        If nrc = 0 Then
            With gDbmainFrm
                If Not bIsQuavabexUser Then
                    If Not AccLogin4.gFeatureStatus.IsDisableStartCalendar Then
                        Dim bDoStartCalendar As Boolean = False
                        Dim bMinimize As Boolean

                        ' AlwaysMin wins over AlwaysNormal. With /QUAVABEX the calendar is never
                        ' started, unless the account is testuserbooks, which cleared that flag
                        ' above.
                        If .UserSettings.IsStartCalendar_AlwaysMin() Then
                            bDoStartCalendar = True
                            bMinimize = True
                        ElseIf .UserSettings.IsStartCalendar_AlwaysNormal() Then
                            bDoStartCalendar = True
                        End If

                        If bDoStartCalendar AndAlso Not bIsQuavabex Then
                            .StartCalendarDelayed(bMinimize)
                        End If
                    End If
                End If
                ' Both are started for every user once the search succeeds. GracefulExit stops
                ' them again.
                Call .StartValidateSession()
                .StartPipeServer()
            End With
        End If

        If nrc = 0 Then
            If Not bIsQuavabex Then
                If Not bIsQuavabexUser Then
                    If Not AccLogin4.gFeatureStatus.IsDisableStartIXRERIA Then
                        If gDbmainFrm.UserSettings.IsStartIXRERIA_Always Then
                            Call StartSELVENO(gDbmainFrm)
                        End If
                    End If
                End If
            End If
        End If

        If nrc = 0 Then
            Dim oFrm As DbmainFrm = gDbmainFrm
            oFrm.AppStatus = accPBStatus_Normal
            oFrm.Enabled = True
            ' Minimizing is left to timerStartup. A WinForms timer ticks only through the message
            ' loop, so it fires after this method returns.
            If bMinOnStartup Then
                oFrm.MinOnStartup = bMinOnStartup
                oFrm.timerStartup.Interval = 10
                oFrm.timerStartup.Enabled = True
            End If
        End If


cleanup:
        On Error Resume Next
        'unload forms in a particular order
        'unloading is done in this module
        'had some problems with the formListener(). If logged in before startup began, this form closes BEFORE the mainform finishes starting up
        'you won't immediately see this problem, but when a call comes into our app, you get an error message
        'so for timeinaccess, we do the logoff AFTER everything start-ups
        If nrc Then
            'don't flip to shutdown state because we will see a flash of outlook
            'just logoff (for now)
            AccLogin4.LogoutWeb()
        End If
        Cursor.Current = Cursors.Default
        ' sError comes either from the handler or from InitialSearch.
        If Not String.IsNullOrWhiteSpace(sError) Then
            oaMsgBoxOnTop(Nothing, sError)
        End If
        myMainStartup = nrc
        Exit Function
handler:
        sError = Err.Description & " (Startup Error=" & Err.Number.ToString & ", " & Err.Source & ")"
        nrc = -888                  'HARD Code to a number
        Resume Next
    End Function
    ''' <summary>
    ''' The count includes this process, so a result above 1 means another copy is running. Any
    ''' error leaves the result False.
    ''' </summary>
    Private Function myAppPrevInstance() As Boolean
        On Error Resume Next    'just in case we don't have the vb library reference
        myAppPrevInstance = (Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1)
    End Function

    Private Function myIsPrinting() As Boolean
        If gDbmainFrm IsNot Nothing Then
            myIsPrinting = gDbmainFrm.IsPrinting
        Else
            myIsPrinting = False
        End If
    End Function
    Private Sub myStopPrint()
        If gDbmainFrm IsNot Nothing Then
            gDbmainFrm.StopPrint()
        End If
    End Sub
    ''' <summary>
    ''' Returns False only when the user refuses to abort a running print job. When the exit goes
    ''' ahead, ShutdownNow ends the process, so the reset at the end only matters on the refused
    ''' path.
    ''' </summary>
    Public Function GracefulExit(Optional ByVal bDoMsg As Boolean = True) As Boolean
        'replacement for gCloseAll()
        'allows app exit if all documents closed
        'called when app is closing(main form) and when a form close is caused by the user
        '       (sends Me.close because we are handling form.closING event
        'called via api command formClose(), forms close failure when DB is closed th event of a network problem
        'other events cause the app to close (the QUAVABEX disabled event in networki version)

        'returns TRUE if the app can exit and the save of all documents succeeded.
        '       if no open documents, returns true
        'return false if
        '   there are open documents and the user decides not to save them
        '   if there are open documents and the save failed
        'THIS ROUTINE TRIES TO CLEAN UP STATE VARIABLES SO FORMS CAN BE STARTED OR STOPPED IN ANY ORDER
        'there may not need to be a global flag, but it is currently so because of the schedule list not clearing
        'since the code works, I am leaving as it is.
        On Error Resume Next
        Static gbExitCalled As Boolean
        ' A call made while an exit is already running, such as a form closing during shutdown,
        ' returns True at once without doing any work.
        If gbExitCalled = True Then GracefulExit = True : Exit Function

        Dim bExitOK As Boolean = True                           'user insisted on quit (not known yet if this is a successful quit)
        Dim bContinue As Boolean

        gbExitCalled = True
        ShowDebug("GracefulExit Top")
        If bExitOK Then
            If myIsPrinting() Then
                bContinue = True
                ' With bDoMsg False the print job is stopped without asking. oaMsgBox uses this
                ' path for an expired session.
                If bDoMsg Then
                    bContinue = oaMsgBoxYesNo(Nothing, "A print job is in process. Exiting now will abort the printing. Do you still want to exit?")
                End If
                If bContinue Then
                    Call myStopPrint()
                Else
                    bExitOK = False
                End If
            End If
        End If
        If bExitOK Then
            gDbmainFrm.StopValidateSession()
            gDbmainFrm.StopPipeServer()
            Dim sError As String = ""
            ' Settings are saved before LogoutWeb, and a save error does not stop the exit.
            ShutdownSaveSettings(sError)
            LogoutWeb()
            ShutdownNow()
        End If
        Cursor.Current = Cursors.Default
        gbExitCalled = False
        GracefulExit = bExitOK
    End Function
    ''' <summary>
    ''' The static flag stops a second call from entering while the first one is still freeing
    ''' resources.
    ''' </summary>
    Public Sub ShutdownNow(Optional ByVal bDoRestart As Boolean = False)
        On Error Resume Next
        Static cleanupFlag As Boolean
        If cleanupFlag Then Exit Sub
        cleanupFlag = True
        Call ShutdownFreeResources()
        Call ShutdownEndProgram(bDoRestart)       'explicit end to program (no more user or forms interaction)
        cleanupFlag = False

    End Sub
    ''' <summary>
    ''' Returns 0, or -66 with sError set. An exception in any step skips the remaining steps.
    ''' </summary>
    Public Function ShutdownSaveSettings(Optional ByRef sError As String = "") As Integer
        On Error GoTo handler
        Dim nrc As Integer = 0
        sError = ""

        'a little bit of cleanup for the datafiles
        If nrc = 0 Then
            gDbmainFrm.SetSearchInFolder()
        End If
        If nrc = 0 Then
            ' The last folder is stored only when the start-up folder type is LastFolderID and a
            ' node is selected. Otherwise the previous value is kept.
            If gDbmainFrm.UserSettings.IsStartUpFolderType_LastFolderID() Then
                If gDbmainFrm.tvFolders.SelectedNode IsNot Nothing Then
                    gDbmainFrm.UserSettings.StartUpLastFolderID = gDbmainFrm.tvFolders.SelectedNode.Name
                End If
            End If
        End If
        If nrc = 0 Then
            gDbmainFrm.SaveSettings()
            'no return code from this func
        End If

cleanup:
        On Error Resume Next

        'save reg (note() if path changes while running, this will not update immediately.
        'major to minor version upgrade can fix that problem.
        ShutdownSaveSettings = nrc
        Exit Function
handler:
        sError = Err.Description & " (" & Err.Number.ToString & ")"
        nrc = -66   'hard code error number (this doesn't hit)
        Resume cleanup
    End Function
    ''' <summary>
    ''' Errors in each step are ignored so that the shutdown continues.
    ''' </summary>
    Private Sub ShutdownFreeResources()
        On Error Resume Next
        gDbmainFrm.tvCat.Nodes.Clear()

        myKillFile(oaPrnFile)
    End Sub
    ''' <summary>
    ''' An empty or missing path is ignored, and a failed delete, for example a locked file, is
    ''' swallowed.
    ''' </summary>
    Private Sub myKillFile(ByVal sFile As String)
        Try
            If Not String.IsNullOrEmpty(sFile) Then
                If System.IO.File.Exists(sFile) Then
                    System.IO.File.Delete(sFile)
                End If
            End If
        Catch
        End Try
    End Sub
    Private Sub ShutdownEndProgram(Optional ByVal bDoRestart As Boolean = False)
        On Error Resume Next
        ' The new copy is started before this one ends. It gets /RESTART so that its
        ' previous-instance check does not stop it while this process is still running.
        If bDoRestart Then
            Dim sExe As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "oadbook.exe")
            Dim sArg As String = " /RESTART"
            Dim oCls1 As New clsShellExec3
            oCls1.ShellExecuteOpen2(sExe, sArg, "")
            oCls1 = Nothing
        End If
        CloseAllForms()
        myEnd()
    End Sub
    ''' <summary>
    ''' Pass the value returned by gbBusyOn. The status is reset only when that call was the one
    ''' that set it to Busy, so nested dialogs leave an outer Busy state alone.
    ''' </summary>
    Public Sub gBusyOff(ByVal bMyBusy As Boolean)
        On Error Resume Next
        If bMyBusy = True Then
            If Not (gDbmainFrm Is Nothing) Then
                gDbmainFrm.AppStatus = accPBStatus_Normal  'ltNormal
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True when this call switched the status from Normal to Busy, or when there is no
    ''' main form. Returns False when the status was already Busy or anything else.
    ''' </summary>
    Public Function gbBusyOn() As Boolean
        On Error Resume Next
        If Not (gDbmainFrm Is Nothing) Then
            'is the database up and active?
            If gDbmainFrm.AppStatus = accPBStatus_Normal Then 'ltNormal
                'set to busy
                gDbmainFrm.AppStatus = accPBStatus_Busy    'ltBusy
                gbBusyOn = True
            End If
        Else
            gbBusyOn = True
        End If
    End Function
    ''' <summary>
    ''' The app is marked busy while the box is open, and a wait cursor is restored afterwards.
    ''' Messages shorter than 200 characters get a leading new line.
    ''' </summary>
    Public Sub oaMsgBox(ByVal owner As System.Windows.Forms.Form, ByVal sMessage As String, Optional sTitle As String = "")
        On Error Resume Next
        Dim bBusySet As Boolean = gbBusyOn
        Dim bDidWaitCursor = False
        If Not (Cursor.Current Is Nothing) Then
            If Cursor.Current.Equals(Cursors.WaitCursor) Then
                bDidWaitCursor = True
            End If
        End If
        Cursor.Current = Cursors.Default
        If sMessage.StartsWith(Environment.NewLine) = False AndAlso sMessage.Length < 200 Then
            sMessage = Environment.NewLine & sMessage
        End If
        Dim bExpiredSession As Boolean = False
        If sMessage.Contains("The session is no longer valid.") Then
            bExpiredSession = True
            sMessage &= vbCrLf & "You need to login to the application again."
        End If
        Call ShowMsgBoxSmall(owner, sMessage, sTitle, False, False)
        If bDidWaitCursor Then
            Cursor.Current = Cursors.WaitCursor
        End If
        Call gBusyOff(bBusySet)
        ' An expired session exits without asking, and that also aborts any print job.
        If bExpiredSession Then
            GracefulExit(False)
        End If
    End Sub

    ''' <summary>
    ''' This works like oaMsgBox but has no title and no session expiry handling.
    ''' </summary>
    Public Sub oaMsgBoxOnTop(ByVal owner As System.Windows.Forms.Form, ByVal sMessage As String)
        On Error Resume Next
        Dim bBusySet As Boolean = gbBusyOn
        Dim bDidWaitCursor = False
        If Not (Cursor.Current Is Nothing) Then
            If Cursor.Current.Equals(Cursors.WaitCursor) Then
                bDidWaitCursor = True
            End If
        End If
        Cursor.Current = Cursors.Default
        If sMessage.StartsWith(Environment.NewLine) = False AndAlso sMessage.Length < 200 Then
            sMessage = Environment.NewLine & sMessage
        End If
        Call ShowMsgBoxSmall(owner, sMessage, Nothing, True, False)
        If bDidWaitCursor Then
            Cursor.Current = Cursors.WaitCursor
        End If
        Call gBusyOff(bBusySet)
    End Sub
    ''' <summary>
    ''' Every message gets a leading new line, whatever its length. If an error occurs, rc stays
    ''' False, which callers read as No.
    ''' </summary>
    Public Function oaMsgBoxYesNo(ByVal owner As System.Windows.Forms.Form, ByVal sMessage As String, Optional sTitle As String = "",
                                  Optional bDefaultNo As Boolean = False, Optional ByVal UseSimpleFormat As Boolean = False) As Boolean
        On Error Resume Next
        Dim bBusySet As Boolean = gbBusyOn
        Dim bDidWaitCursor = False
        If Not (Cursor.Current Is Nothing) Then
            If Cursor.Current.Equals(Cursors.WaitCursor) Then
                bDidWaitCursor = True
            End If
        End If
        Cursor.Current = Cursors.Default
        If sMessage.StartsWith(Environment.NewLine) = False Then
            sMessage = Environment.NewLine & sMessage
        End If

        Dim rc As Boolean
        If UseSimpleFormat Then
            rc = ShowMsgBoxYesNoSmall(owner, sMessage, sTitle, bDefaultNo, False, True, False, True)
        Else
            rc = ShowMsgBoxYesNoSmall(owner, sMessage, sTitle, bDefaultNo, False, False, False, False)
        End If
        If bDidWaitCursor Then
            Cursor.Current = Cursors.WaitCursor
        End If
        Call gBusyOff(bBusySet)
        Return rc
    End Function
    ''' <summary>
    ''' If an error occurs, irc stays 0.
    ''' </summary>
    Public Function oaMsgBoxYesNoCancel(ByVal owner As System.Windows.Forms.Form, ByVal sMessage As String, Optional sTitle As String = "",
                                  Optional bDefaultNo As Boolean = False) As Integer
        On Error Resume Next
        Dim bBusySet As Boolean = gbBusyOn
        Dim bDidWaitCursor = False
        If Not (Cursor.Current Is Nothing) Then
            If Cursor.Current.Equals(Cursors.WaitCursor) Then
                bDidWaitCursor = True
            End If
        End If
        Cursor.Current = Cursors.Default
        If sMessage.StartsWith(Environment.NewLine) = False Then
            sMessage = Environment.NewLine & sMessage
        End If

        Dim irc As Integer = ShowMsgBoxYesNoCancelSmall(owner, sMessage, sTitle, bDefaultNo, False, False, False)
        If bDidWaitCursor Then
            Cursor.Current = Cursors.WaitCursor
        End If
        Call gBusyOff(bBusySet)
        Return irc
    End Function
    ''' <summary>
    ''' If an error occurs, rc stays False, which callers read as No.
    ''' </summary>
    Public Function oaMsgBoxYesNoOnTop(ByVal owner As System.Windows.Forms.Form, ByVal sMessage As String, Optional sTitle As String = "",
                                       Optional bDefaultNo As Boolean = False) As Boolean
        On Error Resume Next
        Dim bBusySet As Boolean = gbBusyOn
        Dim bDidWaitCursor = False
        If Not (Cursor.Current Is Nothing) Then
            If Cursor.Current.Equals(Cursors.WaitCursor) Then
                bDidWaitCursor = True
            End If
        End If
        Cursor.Current = Cursors.Default
        If sMessage.StartsWith(Environment.NewLine) = False Then
            sMessage = Environment.NewLine & sMessage
        End If
        Dim rc As Boolean

        rc = ShowMsgBoxYesNoSmall(owner, sMessage, sTitle, bDefaultNo, False, False, True, False)
        If bDidWaitCursor Then
            Cursor.Current = Cursors.WaitCursor
        End If
        Call gBusyOff(bBusySet)
        Return rc
    End Function

End Module
End Namespace
