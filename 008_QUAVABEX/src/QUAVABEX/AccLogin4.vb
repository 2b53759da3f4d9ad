' Runs the interactive web login and keeps the resulting session in module-wide globals. LoginWeb
' rebuilds the session and user objects, fills the login form from stored registry settings or
' caller defaults, and may try an automatic login. It then loops on frmLogin4 until the user
' succeeds, cancels, asks for password help, or uses up the allowed attempts. On success the
' session IDs go into ApiCredentials before LoadFeatureStatus runs, because that call reads them,
' and the user record is filled from the session. LogoutWeb uses the gSessionWeb that LoginWeb
' created.
Option Strict On
Imports System.Windows.Forms
Imports OaApiClient.Options
Imports DorvaZa.Options

Namespace QUAVABEX
Module AccLogin4
    ''' <summary>
    ''' Shared by the whole program and replaced with a new object on every LoginWeb call; LoggedIn
    ''' is set only after a login request returns 0.
    ''' </summary>
    Public gCurrentUser As AccNetworkLogin
    Public gSessionWeb As AccSessionWeb
    ''' <summary>
    ''' Filled by LoadFeatureStatus; it keeps a freshly constructed result if the feature request
    ''' fails or returns nothing.
    ''' </summary>
    Public gFeatureStatus As FeatureStatusResult

    ''' <summary>
    ''' lMaxAttemptsAllowed counts failed login requests, not form displays, and zero or a negative
    ''' value removes the limit. Non-empty default account, user or password arguments take the
    ''' place of the stored registry values.
    ''' </summary>
    Public Function LoginWeb(ByVal lLoginApp As Integer, _
                             ByVal lLoginVersion As Integer, _
                             Optional ByVal bLoadLoginSettings As Boolean = True, _
                             Optional ByVal sDefaultAccountName As String = "", _
                             Optional ByVal sDefaultUserName As String = "", _
                             Optional ByVal sDefaultUserPassword As String = "", _
                             Optional ByVal bTryDefaultLogin As Boolean = True, _
                             Optional ByVal bShowSaveOptions As Boolean = True, _
                             Optional ByVal sTitle As String = "", _
                             Optional ByVal bAllowNonModalForms As Boolean = True, _
                             Optional ByVal lMaxAttemptsAllowed As Integer = 3, _
                             Optional ByVal bSaveLoginSettings As Boolean = True, _
                             Optional ByRef bUserCanceled As Boolean = False) As Integer
        '
        ' this function will set gCurrentUser.LoggedIn = True if successful
        '
        ' if unsuccessful, it will either return an error number OR
        ' return -2 with bUserCanceled = True
        '
        Dim lRc As Integer = 0
        ' Declared outside Try so the Catch block can still close the form if anything throws.
        Dim frmLoginx As frmLogin4 = Nothing
        Try
            Dim sErrorDescription As String = ""
            Dim sHowToResolve As String = ""
            Dim sPostLoginMsg As String = ""
            Dim bDoLogin As Boolean
            Dim bLoginSuccessful As Boolean = False
            Dim bSaveLoginAccount As Boolean
            Dim bSaveLoginUserName As Boolean
            Dim bSaveLoginPassword As Boolean
            Dim bTryLogin As Boolean
            Dim bForgotPassword As Boolean
            Dim sLoginAccount As String = ""
            Dim sLoginUserName As String = ""
            Dim sLoginPassword As String = ""
            Dim bShowTheForm As Boolean
            Dim iAttemptCount As Integer
            '
            ' assume no Cancel
            bUserCanceled = False
            '
            ' create new objects
            gSessionWeb = New AccSessionWeb
            ' Both globals are replaced before anything else, so values from an earlier login do
            ' not carry into this call, even if this one fails.
            gCurrentUser = New AccNetworkLogin
            '
            ' get current Login settings from registry
            Dim clsReg4 As New AccClientLoginRegistry
            With clsReg4
                '
                ' optionally load login settings
                If bLoadLoginSettings Then
                    .LoadRegistrySettings()
                End If
                '
                ' get user's Login settings
                If sDefaultAccountName.Length = 0 Then
                    ' A stored value turns its save option on, while a caller-supplied default
                    ' leaves the flag False, so the form starts with that option cleared.
                    sLoginAccount = .LoginAccount
                    If sLoginAccount.Length > 0 Then
                        bSaveLoginAccount = True
                    End If
                Else
                    sLoginAccount = sDefaultAccountName
                End If
                If sDefaultUserName.Length = 0 Then
                    sLoginUserName = .LoginUserName
                    If sLoginUserName.Length > 0 Then
                        bSaveLoginUserName = True
                    End If
                Else
                    sLoginUserName = sDefaultUserName
                End If
                If sDefaultUserPassword.Length = 0 Then
                    sLoginPassword = .LoginPassword
                    If sLoginPassword.Length > 0 Then
                        bSaveLoginPassword = True
                    End If
                Else
                    sLoginPassword = sDefaultUserPassword
                End If
            End With
            '
            ' test for automatic login
            If bTryDefaultLogin Then
                ' Auto-login needs all three values; if any one is empty, the form is shown for
                ' manual entry instead.
                If sLoginAccount.Length > 0 And sLoginUserName.Length > 0 And sLoginPassword.Length > 0 Then
                    bTryLogin = True
                End If
            End If
            '
            frmLoginx = New frmLogin4
            ' The loop runs at least once. Each pass sets bShowTheForm False, and only a failed
            ' login request with attempts remaining sets it back to True.
            bShowTheForm = True
            iAttemptCount = 0
            '
            Do While bShowTheForm
                '
                bShowTheForm = False
                '
                ' load and show my Login Form
                frmLoginx.SetupForm(sLoginAccount, sLoginUserName, sLoginPassword, bShowSaveOptions, bSaveLoginAccount, bSaveLoginUserName, bSaveLoginPassword, sTitle)
                ' bTryLogin can be true only on the first pass, so a failed automatic attempt is
                ' not repeated.
                If bTryLogin Then
                    '
                    ' mark for next pass; do not try login again
                    bTryLogin = False
                    '
                    ' do auto login by clicking Login button
                    If bAllowNonModalForms Then
                        ' Shown non-modally so the user sees the form while the automatic login
                        ' proceeds.
                        frmLoginx.Show()
                    End If
                    '
                    ' try to do auto login
                    If Not frmLoginx.ClickLogin() Then
                        '
                        ' auto login failed - show the form
                        System.Windows.Forms.Cursor.Current = Cursors.Default()
                        frmLoginx.ShowDialog()
                    End If
                Else
                    '
                    ' show the form
                    System.Windows.Forms.Cursor.Current = Cursors.Default()
                    frmLoginx.ShowDialog()
                End If
                '
                ' if OK, returns True
                ' if Cancel, returns False
                '
                bDoLogin = frmLoginx.LoginClicked
                ' Both flags are read, but the If below gives login priority, so forgot-password
                ' applies only when login was not clicked.
                bForgotPassword = frmLoginx.ForgotLoginClicked
                If bDoLogin Then
                    sLoginAccount = frmLoginx.LoginAccountName
                    sLoginUserName = frmLoginx.LoginUserName
                    sLoginPassword = frmLoginx.LoginUserPassword
                    bSaveLoginAccount = frmLoginx.SaveAccountName
                    bSaveLoginUserName = frmLoginx.SaveUserName
                    bSaveLoginPassword = frmLoginx.SaveUserPassword
                ElseIf bForgotPassword Then
                    ' Forgot password ends the loop with -3; recovery runs only after the form has
                    ' been closed further down.
                    lRc = -3
                Else
                    lRc = -2
                    bUserCanceled = True
                End If
                '
                If bDoLogin Then
                    '
                    ' hour glass
                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    '
                    ' disable the form
                    frmLoginx.SetEnabled(False)
                    ' After ShowDialog returns, the form is hidden, so it is re-shown disabled and
                    ' repainted before the login request only when non-modal forms are allowed.
                    If bAllowNonModalForms Then
                        frmLoginx.Show()
                        frmLoginx.Refresh()
                    End If
                    '
                    lRc = 0
                    ' Cleared on every attempt so text from an earlier failure cannot show up
                    ' after a later one.
                    sErrorDescription = ""
                    sPostLoginMsg = ""
                    sHowToResolve = ""
                    '
                    ' Login
                    With gSessionWeb
                        .LoginApp = lLoginApp
                        .LoginVersion = lLoginVersion
                        .AccountName = sLoginAccount
                        .UserName = sLoginUserName
                        .UserPassword = sLoginPassword
                    End With
                    ' A nonzero code means failure, and it becomes the function's return value if
                    ' the loop ends on this attempt.
                    lRc = gSessionWeb.LoginRequest()
                    '
                    If lRc <> 0 Then
                        '
                        ' Login Failed
                        sErrorDescription = gSessionWeb.ErrorDescription
                        sHowToResolve = gSessionWeb.ErrorLink
                    End If
                    '
                    ' Success
                    If lRc = 0 Then
                        bLoginSuccessful = True
                        sPostLoginMsg = gSessionWeb.PostLoginMessage
                        '
                        ' Web API setup
                        '
                        ApiCredentials.gApiAid = gSessionWeb.AccountID
                        ApiCredentials.gApiSid = gSessionWeb.SessionID
                        ApiCredentials.gApiUid = gSessionWeb.UserID
                        '
                        ' Web API/SaaS Feature Status
                        '
                        LoadFeatureStatus()
                        '
                        With gCurrentUser
                            .LoginApp = lLoginApp
                            .AccountName = sLoginAccount
                            .UserName = sLoginUserName
                            .AppTitle = gSessionWeb.PBName
                            .UserCountLimit = gSessionWeb.UserCountLimit
                            .AccountID = gSessionWeb.AccountID
                            .SessionID = gSessionWeb.SessionID
                            .UserID = gSessionWeb.UserID
                            .UserWasLoggedIn = gSessionWeb.UserWasLoggedIn
                            .IsAdmin = gSessionWeb.UserIsAdmin
                            '
                            .UserFirstName = gSessionWeb.UserFirstName
                            .UserLastName = gSessionWeb.UserLastName
                        End With
                    End If
                    System.Windows.Forms.Cursor.Current = Cursors.Default()
                    '
                    ' handle Login failure
                    '
                    If lRc <> 0 Then
                        '
                        ' Error - Login failed
                        '
                        frmLoginx.ShowMessage("Unable to Login" & Environment.NewLine & Environment.NewLine & sErrorDescription, sHowToResolve, True)
                        If bAllowNonModalForms Then
                            frmLoginx.Hide()
                        End If
                        '
                        ' Show the form and allow them to retry
                        '
                        System.Windows.Forms.Cursor.Current = Cursors.Default()
                        frmLoginx.ShowDialog()
                        ' Only failed requests are counted. With lMaxAttemptsAllowed = 3, the
                        ' first and second failures loop back to the form, and the third ends the
                        ' loop and returns that failure's code. A limit of 0 or less never ends
                        ' the loop, so only success, cancel or forgot password can leave it.
                        iAttemptCount += 1
                        If (iAttemptCount >= lMaxAttemptsAllowed) And (lMaxAttemptsAllowed > 0) Then
                            '
                            ' either returned or failed maximum tries
                            '
                            bShowTheForm = False
                        Else
                            '
                            ' failed
                            '
                            bShowTheForm = True
                        End If
                    ElseIf sPostLoginMsg.Length > 0 Then
                        '
                        ' Login Succeeded - display post-login message
                        '
                        frmLoginx.ShowMessage(sPostLoginMsg, "", True)
                        If bAllowNonModalForms Then
                            frmLoginx.Hide()
                        End If
                        '
                        System.Windows.Forms.Cursor.Current = Cursors.Default()
                        frmLoginx.ShowDialog()
                    End If
                    '
                    If bAllowNonModalForms Then
                        frmLoginx.Hide()
                    End If
                End If
                '
                ' save settings if login is successful
                '
                If bLoginSuccessful And lRc = 0 Then
                    ' Set only here, after LoginRequest returned 0, so LoggedIn reflects a
                    ' successful request.
                    gCurrentUser.LoggedIn = True
                    '
                    ' save login settings if they were sucessful
                    '
                    If bSaveLoginSettings Then
                        '
                        ' save new login settings
                        '
                        If bShowSaveOptions Then
                            ' since some settings are optional, do not save them if you can not
                            bSaveLoginAccount = bSaveLoginAccount And gSessionWeb.AutoLoginAccount
                            ' Each save choice needs both the user's option and the session's
                            ' permission. For example, a ticked password option with AutoLoginPW
                            ' False stores an empty password.
                            bSaveLoginUserName = bSaveLoginUserName And gSessionWeb.AutoLoginUser
                            bSaveLoginPassword = bSaveLoginPassword And gSessionWeb.AutoLoginPW
                            With clsReg4
                                If bSaveLoginAccount Then
                                    .LoginAccount = sLoginAccount
                                Else
                                    .LoginAccount = ""
                                End If
                                If bSaveLoginUserName Then
                                    .LoginUserName = sLoginUserName
                                Else
                                    .LoginUserName = ""
                                End If
                                If bSaveLoginPassword Then
                                    .LoginPassword = sLoginPassword
                                Else
                                    .LoginPassword = ""
                                End If
                                ' If all three values end up empty, the stored settings are
                                ' cleared instead of saving blanks.
                                If (.LoginAccount.Length > 0) Or (.LoginUserName.Length > 0) Or (.LoginPassword.Length > 0) Then
                                    .SaveRegistrySettings()
                                Else
                                    .ClearRegistrySettings(True, True, True)
                                End If
                            End With
                        End If
                    End If
                End If
                '
            Loop
            '
            ' force close the form
            '
            If frmLoginx IsNot Nothing Then
                ' The same form object is reused on every pass of the loop and is closed only here
                ' or in the Catch block.
                frmLoginx.ForceClose = True
                frmLoginx.Close()
                frmLoginx = Nothing
            End If
            '
            If bForgotPassword Then
                '
                ' -- process lost login details
                myLoginRecovery()
            End If
            '
        Catch ex As Exception
            ' Any unexpected exception returns -734 without setting LoggedIn. The inner Try keeps
            ' a failing Close from escaping the handler.
            lRc = -734
            If frmLoginx IsNot Nothing Then
                Try
                    frmLoginx.ForceClose = True
                    frmLoginx.Close()
                Catch
                End Try
                frmLoginx = Nothing
            End If
            ' return with login failure
        Finally
            ' Restores the pointer on every exit path, since several branches leave the wait
            ' cursor showing.
            System.Windows.Forms.Cursor.Current = Cursors.Default()
        End Try
        Return lRc
    End Function
    '
    '=========================================================================================
    '   myLoginRecovery
    '=========================================================================================
    '
    Private Sub myLoginRecovery()
        Try
            '
            ' -- redirect to the password recovery site
            Using f As New frmRedirectForgotPassword
                ' Modal, so LoginWeb returns only after this dialog closes; errors are shown in a
                ' message box and are not passed back to LoginWeb.
                f.ShowDialog()
            End Using
        Catch ex As Exception
            oaMsgBox(Nothing, ex.ToString(), "")

        End Try
    End Sub
    '
    '=========================================================================================
    ' end the session
    '
    '   I take out login values but keep account and username for next time
    '   call can be made before or after logout
    '
    '=========================================================================================
    '
    Public Function LogoutWeb() As Integer
        ' Any error jumps to ErrorTrap and returns -735. This includes gSessionWeb being Nothing
        ' because LoginWeb never ran.
        On Error GoTo ErrorTrap
        '
        Dim lReturn As Integer

        lReturn = gSessionWeb.LogoutRequest()
        ' dont care if it worked
        gCurrentUser.SessionID = "{00000000-0000-0000-0000-000000000000}"
        ' The local login state is cleared whatever LogoutRequest returned, and AccountName and
        ' UserName stay in gCurrentUser for the next login.
        gCurrentUser.LoggedIn = False
        '
ExitFunction:
        On Error Resume Next
        ' When no error occurs, the LogoutRequest result is returned unchanged.
        LogoutWeb = lReturn
        Exit Function
ErrorTrap:
        lReturn = -735
        Resume ExitFunction

    End Function
    '
    '=========================================================================================
    '
    '=========================================================================================
    '
    Public Sub LoadFeatureStatus()
        ' Exceptions are swallowed: any failure, including a nonzero DoAction result, leaves
        ' gFeatureStatus as the new object created on the next line.
        Try
            gFeatureStatus = New FeatureStatusResult

            Dim oRequest As New FeatureStatusRequest
            '
            ' -- required
            oRequest.aid = ApiCredentials.gApiAid
            oRequest.sid = ApiCredentials.gApiSid
            ' Sends the local machine's time zone identifier along with the account and session
            ' IDs.
            oRequest.tzid = TimeZoneInfo.Local.Id
            '
            Dim oProxy As New FeatureStatus(ApiHttpClient.gApiHttpClient)
            '
            ' -- call proxy
            If oProxy.DoAction(oRequest) <> 0 Then
                '
                ' -- Web API communications error
                Throw New Exception(oProxy.HttpError.Message)
            End If
            '
            ' -- success
            Dim oResult = oProxy.ResultObject
            ' A null result also keeps the default object created above.
            If oResult IsNot Nothing Then
                gFeatureStatus = oResult
            End If
            '
        Catch ex As Exception
            '
        End Try
    End Sub
End Module
End Namespace
