Namespace QUAVABEX
''' <summary>
''' Startup sequence for the calendar. The step functions return 0 on success, -1 when an
''' installation check fails, -2 when another copy is running, or -998 on an unexpected error.
''' </summary>
Module mMainCal

#Region "Constants"
    Public Const constAppTitle As String = "Office Accelerator Calendar"
    Public Const accCalStatus_Normal As String = "NORMAL"
    Public Const accCalStatus_Busy As String = "BUSY"
#End Region

#Region "Main"
    Public gPBUserSettings As AccPBUserSettings
    Public gCalFrm As frmAccCalMain

    'This is only called from the login level
    Public Sub MainLogin()
        On Error Resume Next
        Dim iErr As Integer

        iErr = myMainLogin()
        If iErr <> 0 Then
            AccLoginUtils.CloseAllForms()
        End If
    End Sub

    Public Sub MainStartup()
        On Error Resume Next

        Dim iErr As Integer

        iErr = myMainStartup()
        If iErr <> 0 Then
            AccLoginUtils.CloseAllForms()
        End If
    End Sub

    'Main login at the start of the app
    Private Function myMainLogin() As Integer
        ' Each step runs only while iErr is still 0, so the first failure skips the remaining
        ' steps but still reaches MyExit for cleanup.
        On Error GoTo MyErrorHandler
        Dim iErr As Integer
        Dim sMsg As String = ""
        Dim sUser As String = ""
        Dim sPwd As String = ""
        Dim sAcct As String = ""
        Dim sExe As String = ""
        Dim bLoggedIn As Boolean = False

        Dim bReset As Boolean
        Dim bIgnorePrev As Boolean
        Dim bQUAVABEX As Boolean
        Dim bNoSave As Boolean
        Dim bDefault As Boolean

        'Initialize random seed
        Randomize()

        ' This is True only if this call moved the status from NORMAL to BUSY, so CalBusyOff at
        ' MyExit restores only a status this function set. If gCalFrm does not exist yet, it is
        ' False.
        Dim bCalBusy As Boolean = bCalBusyOn()

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim sArgs() As String
        sArgs = System.Environment.GetCommandLineArgs
        ' GetCommandLineArgs puts the program path in element 0, so with no switches every flag
        ' stays False and ignore.txt is not checked.
        If sArgs.Length > 1 Then
            bReset = AccLoginUtils.CommandLineArgBool(sArgs, "/RESTART")
            bIgnorePrev = AccLoginUtils.CommandLineArgBool(sArgs, "/IGNOREPREV")
            bQUAVABEX = AccLoginUtils.CommandLineArgBool(sArgs, "/QUAVABEX")
            bNoSave = AccLoginUtils.CommandLineArgBool(sArgs, "/NOSAVE")
            bDefault = AccLoginUtils.CommandLineArgDefaultLogin(sArgs, sUser, sPwd, sAcct)

            If bIgnorePrev = False Then
                'Allow an override to skip check for previous instance of this app
                'and even to bypass it when it IS allowed to run once
                bIgnorePrev = IO.File.Exists(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "ignore.txt"))
            End If
        End If

        If iErr = 0 Then
            'Make sure executable is called oacal.exe
            sExe = My.Application.Info.AssemblyName & ".exe"
            ' The check is case-insensitive and uses the assembly name, not the file name on disk.
            If UCase$(sExe) <> "OACAL.EXE" Then
                iErr = -1
                oaMsgBoxOnTop(Nothing, "This application must be called 'oacal.exe' to run properly." & System.Environment.NewLine & "This application is currently called '" & sExe & "'" & System.Environment.NewLine & " and is located in " & My.Application.Info.DirectoryPath)
            End If
        End If

        If iErr = 0 Then
            'Make sure application is running from a properly set up installation folder
            sExe = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "cs")
            ' The installation folder must contain a "cs" subfolder beside the executable.
            If IO.Directory.Exists(sExe) = False Then
                iErr = -1
                oaMsgBoxOnTop(Nothing, "This application is not running from a valid installation folder.")
            End If
        End If

        If iErr = 0 Then
            'Make sure the registry has the path setup for this app. This is needed for the 'View Help'
            'if an OA Framework is not running.
            'Make sure registry has the value set for the installation folder of the app
            Dim oReg As New clsRegistry2
            Dim sPath As String = ""
            With oReg
                Dim sKeyPathLM As String = "Software\ZenroVan\Office Accelerator"
                Dim sKeyPathCU As String = "Software\VB and VBA Program Settings\ZenroVan\Office Accelerator"
                .SetKeyRootToCurrentUser()
                .GetKeyValue(sKeyPathLM, "Path", sPath, "")
                ' Path is written only when it is empty, so a path that is already recorded is
                ' never overwritten.
                If sPath.Length = 0 Then
                    sPath = My.Application.Info.DirectoryPath
                    .SetKeyValue(sKeyPathLM, "Path", sPath)
                End If
                .SetKeyRootToCurrentUser()
                .GetKeyValue(sKeyPathCU, "Path", sPath, "")
                If sPath.Length = 0 Then
                    sPath = My.Application.Info.DirectoryPath
                    .SetKeyValue(sKeyPathCU, "Path", sPath)
                End If
            End With
        End If

        If iErr = 0 Then
            'Make sure this is the only instance of this app running. If not, cancel this new instance
            If bIgnorePrev <> True Then
                ' /IGNOREPREV or ignore.txt skips this check. /RESTART lets startup continue even
                ' when another copy is found.
                If myAppPrevInstance() = True Then
                    If bReset <> True Then
                        iErr = -2
                        Dim oAppFinder As New AccAppFinder
                        ' The running copy is looked up by constAppTitle, and this instance then
                        ' stops with -2.
                        oAppFinder.FindAppByTitle(constAppTitle, True)
                    End If
                End If
            End If
        End If

        If iErr = 0 Then
            iErr = AccLoginUtils.CheckForValidDate()
        End If

        If iErr = 0 Then
            ApiHttpClient.InitializeHttpClient()
        End If

        If iErr = 0 Then
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Dim lAppType As Integer = 101  'Office Accelerator CALENDAR
            If bQUAVABEX = True Then
                lAppType = 1101 'QUAVABEX INTERNAL Office Accelerator CALENDAR
            End If
            'Open the login to verify the account and user name
            iErr = AccLogin4.LoginWeb(lAppType, My.Application.Info.Version.Revision, (bDefault = False), sUser, sPwd, sAcct, True, True, "Office Accelerator Calendar Login", True, 3, ((bQUAVABEX Or bNoSave) = False), False)
            If iErr = 0 Then
                ' This tells MyExit that a later failure must log out the session opened here.
                bLoggedIn = True

                'NOW we are really logged in so put up the hourglass cursor
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            End If
        End If

        If iErr = 0 Then
            If AccLogin4.gSessionWeb.UserWasLoggedIn Then
                If bReset <> True Then
                    'A login was switched somewhere outside the app, so shutdown this session
                    Dim oPrevSession As New AccPrevSession
                    ' iErr is not changed here, so startup continues after the previous session is
                    ' handled.
                    oPrevSession.PreviousSessionFound(AccLogin4.gSessionWeb.AccountName, AccLogin4.gSessionWeb.UserIsQUAVABEX)
                End If
            End If
        End If

' MyExit runs on both success and failure, and also after the error handler.
MyExit:
        On Error Resume Next
        If iErr <> 0 Then
            If bLoggedIn = True Then
                AccLogin4.LogoutWeb()
            End If
        End If
        System.Windows.Forms.Cursor.Current = Cursors.Default
        CalBusyOff(bCalBusy)

        myMainLogin = iErr
        Exit Function
' An unexpected error becomes -998 and resumes at MyExit, so the cursor and busy status are still
' restored.
MyErrorHandler:
        sMsg = Err.Description & " (Error=" & Err.Number.ToString & ", " & Err.Source & ")"
        iErr = -998
        oaMsgBoxOnTop(Nothing, sMsg)
        Resume MyExit

    End Function

    'See if an update is requested
    Private Function myAutoUpdate() As Boolean
        Dim bUpdate As Boolean = False
        Try
            Dim oAppUpdate As New AccAppUpdate
            oAppUpdate.AppToUpdate = AccAppUpdate.AppToUpdate_Enum.Client
            If oAppUpdate.IsTimeToCheckForUpdates = True Then
                ' The check date is recorded before the version test, so it moves forward even
                ' when no update exists or the user declines.
                oAppUpdate.UpdateCheckForUpdatesDate()
                If oAppUpdate.IsNewerVersion = True Then
                    'There is a newer update available
                    If oaMsgBoxYesNoOnTop(Nothing, "There is a newer version of Office Accelerator available." & System.Environment.NewLine &
                                                   "(Upgrade from " & oAppUpdate.InstalledVersion & " to " & oAppUpdate.LatestVersion & ")" & System.Environment.NewLine & System.Environment.NewLine &
                                                   "Would you like to view the website for installing the update?") = True Then
                        bUpdate = True
                        oAppUpdate.LaunchUpdateUrl()
                    End If
                End If
            End If
            oAppUpdate = Nothing
        Catch
        End Try
        myAutoUpdate = bUpdate
    End Function

    ''' <summary>
    ''' Unlike myMainLogin, this handler resumes at the next statement and leaves iErr unchanged, so
    ''' a runtime error shows a message and startup carries on.
    ''' </summary>
    Private Function myMainStartup() As Integer
        On Error GoTo MyErrorHandler
        Dim iErr As Integer
        Dim sMsg As String = ""
        Dim bMinimize As Boolean
        Dim bQUAVABEXUser As Boolean

        Dim bCalBusy As Boolean = bCalBusyOn()

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim sArgs() As String
        sArgs = System.Environment.GetCommandLineArgs
        If sArgs.Length > 1 Then
            bMinimize = AccLoginUtils.CommandLineArgBool(sArgs, "/MINIMIZE") OrElse AccLoginUtils.CommandLineArgBool(sArgs, "/MIN")
        End If


        If iErr = 0 Then
            bQUAVABEXUser = AccLogin4.gCurrentUser.IsUserType_QUAVABEX
        End If


        'Set up the main form
        If iErr = 0 Then
            gCalFrm = New frmAccCalMain
            gCalFrm.SetupFormBasics()
            gCalFrm.Show()
            ' The form is shown but stays disabled until every step has finished.
            gCalFrm.Enabled = False
        End If

        'Initialize data in the calendar based on the selections in the LOGIN
        If iErr = 0 Then
            ' Repainting before each long step keeps the visible form from looking frozen.
            If gCalFrm.Visible Then
                gCalFrm.Refresh()
            End If
            iErr = gCalFrm.InitializeCal()
        End If

        If iErr = 0 Then
            If gCalFrm.Visible Then
                gCalFrm.Refresh()
            End If
            iErr = gCalFrm.SetupFormFull()
        End If

        Dim bAutoUpdate As Boolean = False
        If iErr = 0 Then
            'Check for updating the app every other week
            If bQUAVABEXUser = False Then
                If gPBUserSettings.IsUpdates_Every2Weeks = True Then
                    If gCalFrm.Visible Then
                        gCalFrm.Refresh()
                    End If
                    bAutoUpdate = myAutoUpdate()
                End If
            End If
        End If
        If iErr = 0 Then
            ' The login recovery prompt is skipped whenever the user chose to view an update.
            If Not bAutoUpdate Then
                'If there is no update then 
                'Redirect to LOGIN Recovery Setup in CORP if necessary
                If AccLogin4.gCurrentUser.IsLoginRecoveryDisabled = False Then
                    If bQUAVABEXUser = False Then
                        Dim oRec As New AccLoginRecovery
                        If oRec.IsTimeToSetup = True Then
                            ' The check date is recorded before the dialog, so it moves forward
                            ' whether or not the dialog is shown.
                            oRec.UpdateCheckDate()
                            Using oFrmRedirectSetup As New frmRedirectLoginRecoveryStartup
                                If oFrmRedirectSetup.SetupForm() = 0 Then
                                    If oFrmRedirectSetup.IsAlreadyConfirmed = False Then
                                        oFrmRedirectSetup.ShowDialog(gCalFrm)
                                    End If
                                End If
                            End Using
                        End If
                    End If
                End If
            End If
        End If

        If iErr = 0 Then
            'Everything loaded, so Enable the full form
            gCalFrm.Enabled = True
            gCalFrm.bMinOnStartup = bMinimize 'optionally minimize the app on startup

            gCalFrm.timerStartup.Interval = 10
            gCalFrm.timerStartup.Enabled = True

            gCalFrm.StartValidateSession()
            gCalFrm.SetMidnightTimer()
        End If

MyExit:
        On Error Resume Next
        ' The clock, pipe server and reminders start only after a fully successful startup.
        If iErr <> 0 Then
            AccLogin4.LogoutWeb()
        Else
            gCalFrm.StartClock()
            gCalFrm.StartPipeServer()
            gCalFrm.StartReminders()
        End If

        System.Windows.Forms.Cursor.Current = Cursors.Default
        CalBusyOff(bCalBusy)
        myMainStartup = iErr
        Exit Function
MyErrorHandler:
        sMsg = Err.Description & " (Error=" & Err.Number.ToString & ", " & Err.Source & ")"
        oaMsgBoxOnTop(Nothing, sMsg)
        Resume Next

    End Function

    Private Function myAppPrevInstance() As Boolean
        On Error Resume Next
        Dim bPrev As Boolean = False
        ' The current process is included in this list, so a count above 1 means another process
        ' has the same name.
        bPrev = (System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName).Length > 1)
        myAppPrevInstance = bPrev
    End Function

#End Region

End Module
End Namespace
