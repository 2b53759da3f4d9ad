' Logs the user in to the web server through a login form, a session object and saved registry
' values, then publishes the results in module-level globals. LoginWeb merges passed-in defaults
' with values from AccClientLoginRegistry and can try them automatically. It loops on frmLogin4
' until a server login succeeds, the user cancels or picks forgot-login, or the failed-attempt
' limit is reached. On success it copies the session IDs into ApiCredentials, loads feature flags
' through LoadFeatureStatus and fills gCurrentUser. It then saves only the login values both the
' user and the server allow. LogoutWeb ends the session held in gSessionWeb.
Imports System.Windows.Forms
Imports DorvaZa.Options


Namespace QUAVABEX
Module AccLogin4

    ''' <summary>
    ''' These globals are replaced on each LoginWeb call and read by LogoutWeb and by other code
    ''' after login.
    ''' </summary>
    Public gCurrentUser As AccNetworkLogin 'information about the logged in user
    Public gSessionWeb As AccSessionWeb
    Public gFeatureStatus As DorvaZa.Options.FeatureStatusResult

    ''' <summary>
    ''' lMaxAttemptsAllowed of zero or less allows unlimited retries after failed server logins.
    ''' bUserCanceled is set True only on the cancel path. Any exception returns -734; otherwise a
    ''' failed login returns the last code from LoginRequest.
    ''' </summary>
    Public Function LoginWeb(lLoginApp As Integer, lLoginVersion As Integer, Optional bLoadLoginSettings As Boolean = True, Optional sDefaultAccountName As String = "", Optional sDefaultUserName As String = "", Optional sDefaultUserPassword As String = "", Optional bTryDefaultLogin As Boolean = True, Optional bShowSaveOptions As Boolean = True, Optional sTitle As String = "", Optional bAllowNonModalForms As Boolean = True, Optional lMaxAttemptsAllowed As Integer = 3, Optional bSaveLoginSettings As Boolean = True, Optional ByRef bUserCanceled As Boolean = False) As Integer

        'returns 0 if logged in, -2 if canceled by user, -3 if forgot login was clicked, other values are errors

        '----login screen

        'this procedure will handlet the login screen and call it if default settings do not work
        'the login screen will actually login the user on the server
        'if something does not work it will show message and return them to the login screen to fix

        'if a default login is passed in, it will save time by not showing the login screen
        'if an invalid login is passed in other than that the login screen will open

        Dim lReturn As Integer = 0
        Dim bLoginSuccess As Boolean = False
        Dim bCheckLogin As Boolean = False
        Dim bSaveAccountName As Boolean = False
        Dim bSaveUserName As Boolean = False
        Dim bSavePassword As Boolean = False
        Dim bForgotLogin As Boolean = False
        Dim sLoginMessage As String = ""
        Dim sLoginError As String = ""
        Dim sLoginErrorLink As String = ""
        Dim frmLogin As frmLogin4 = Nothing

        Try

            bUserCanceled = False

            ' Both globals are replaced before anything else, so data from an earlier session is
            ' discarded even if this login fails.
            gSessionWeb = New AccSessionWeb
            gCurrentUser = New AccNetworkLogin

            Dim sLoginAccount As String = ""
            Dim sLoginUserName As String = ""
            Dim sLoginUserPW As String = ""
            Dim oLoadSettings As New AccClientLoginRegistry

            With oLoadSettings

                If bLoadLoginSettings Then
                    .LoadRegistrySettings()
                End If

                ' A non-empty argument overrides the registry value. The matching save flag starts
                ' True only when the value came from the registry, so the form's save options
                ' reflect what was stored.
                If sDefaultAccountName.Length = 0 Then
                    sLoginAccount = .LoginAccount
                    If sLoginAccount.Length > 0 Then
                        bSaveAccountName = True
                    End If
                Else
                    sLoginAccount = sDefaultAccountName
                End If

                If sDefaultUserName.Length = 0 Then
                    sLoginUserName = .LoginUserName
                    If sLoginUserName.Length > 0 Then
                        bSaveUserName = True
                    End If
                Else
                    sLoginUserName = sDefaultUserName
                End If

                If sDefaultUserPassword.Length = 0 Then
                    sLoginUserPW = .LoginPassword
                    If sLoginUserPW.Length > 0 Then
                        bSavePassword = True
                    End If
                Else
                    sLoginUserPW = sDefaultUserPassword
                End If

            End With

            ' An automatic attempt is made only when all three values are present.
            If bTryDefaultLogin = True Then
                If sLoginAccount.Length > 0 Then
                    If sLoginUserName.Length > 0 Then
                        If sLoginUserPW.Length > 0 Then
                            bCheckLogin = True
                        End If
                    End If
                End If
            End If

            frmLogin = New frmLogin4

            Dim bTryAgain As Boolean = True
            Dim iAttempts As Integer = 0

            ' Each pass is one showing of the form. bTryAgain becomes True again only after a
            ' failed server login that is still within the attempt limit.
            Do While bTryAgain = True

                bTryAgain = False

                ' SetupForm runs on every pass with the latest values, so a retry shows what the
                ' user last entered.
                frmLogin.SetupForm(sLoginAccount, sLoginUserName, sLoginUserPW, bShowSaveOptions, bSaveAccountName, bSaveUserName, bSavePassword, sTitle)

                ' On the first pass only, the form may be shown non-modally and ClickLogin is
                ' tried. The modal dialog opens only if ClickLogin returns False.
                If bCheckLogin = True Then

                    bCheckLogin = False
                    If bAllowNonModalForms = True Then frmLogin.Show()
                    If frmLogin.ClickLogin = False Then
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        frmLogin.ShowDialog()
                    End If

                Else

                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    frmLogin.ShowDialog()

                End If

                ' Login takes priority over forgot-login. Neither one means the user canceled,
                ' which returns -2.
                Dim bLoginClicked As Boolean = frmLogin.LoginClicked
                bForgotLogin = frmLogin.ForgotLoginClicked

                If bLoginClicked Then

                    'if checkLogin is true, we are retrying the first time and dont rest values

                    sLoginAccount = frmLogin.LoginAccountName
                    sLoginUserName = frmLogin.LoginUserName
                    sLoginUserPW = frmLogin.LoginUserPassword
                    bSaveAccountName = frmLogin.SaveAccountName
                    bSaveUserName = frmLogin.SaveUserName
                    bSavePassword = frmLogin.SaveUserPassword

                ElseIf bForgotLogin = True Then

                    lReturn = -3

                Else

                    lReturn = -2
                    bUserCanceled = True
                    '-2 means user canceled
                End If

                'do the login and save settings if need be
                If bLoginClicked = True Then

                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    frmLogin.SetEnabled(False)
                    If bAllowNonModalForms = True Then
                        frmLogin.Show()
                        frmLogin.Refresh()
                    End If

                    ' lReturn and the message texts are reset for each attempt, so a retry never
                    ' reports an earlier error.
                    lReturn = 0
                    sLoginMessage = ""
                    sLoginError = ""
                    sLoginErrorLink = ""

                    'set login data needed to call the login web server
                    With gSessionWeb
                        .LoginApp = lLoginApp
                        .LoginVersion = lLoginVersion
                        .AccountName = sLoginAccount
                        .UserName = sLoginUserName
                        .UserPassword = sLoginUserPW
                    End With


                    'log into the web server
                    lReturn = gSessionWeb.LoginRequest()

                    ' The server's error text and link are kept for the failure message shown
                    ' below.
                    If lReturn <> 0 Then
                        sLoginError = gSessionWeb.ErrorDescription
                        sLoginErrorLink = gSessionWeb.ErrorLink
                    End If

                    'if login worked, we don't have to login again
                    If lReturn = 0 Then

                        bLoginSuccess = True
                        sLoginMessage = gSessionWeb.PostLoginMessage

                        ' ApiCredentials must be set before LoadFeatureStatus runs, because it
                        ' builds its request from these values.
                        ApiCredentials.gApiAid = gSessionWeb.AccountID
                        ApiCredentials.gApiSid = gSessionWeb.SessionID
                        ApiCredentials.gApiUid = gSessionWeb.UserID

                        LoadFeatureStatus()

                        'set the gCurrentUser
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
                            .UserFirstName = gSessionWeb.UserFirstName
                            .UserLastName = gSessionWeb.UserLastName
                        End With

                    End If

                    System.Windows.Forms.Cursor.Current = Cursors.Default

                    'show message - if bad login keep showing login screen
                    If lReturn <> 0 Then
                        'display message and login screen again
                        frmLogin.ShowMessage("Unable to Login" & Environment.NewLine & Environment.NewLine & sLoginError, sLoginErrorLink, True)
                        ' With lMaxAttemptsAllowed = 3, the first and second failures retry. The
                        ' third sets bTryAgain False and returns the last failure code. With 0 the
                        ' count never stops the loop.
                        If bAllowNonModalForms = True Then frmLogin.Hide()
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        frmLogin.ShowDialog()
                        iAttempts += 1
                        If iAttempts >= lMaxAttemptsAllowed Then
                            If lMaxAttemptsAllowed > 0 Then
                                bTryAgain = False
                            Else
                                bTryAgain = True
                            End If
                        Else
                            bTryAgain = True
                        End If

                    ElseIf sLoginMessage.Length > 0 Then

                        ' A message from the server after login is shown before the form closes,
                        ' even though login succeeded.
                        frmLogin.ShowMessage(sLoginMessage, "", True)
                        If bAllowNonModalForms = True Then frmLogin.Hide()
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        frmLogin.ShowDialog()

                    End If

                    If bAllowNonModalForms = True Then frmLogin.Hide()

                End If

                ' After success bTryAgain stays False, so the loop ends once the settings are
                ' saved.
                If bLoginSuccess = True Then
                    If lReturn = 0 Then

                        gCurrentUser.LoggedIn = True

                        'save the login data
                        If bSaveLoginSettings Then
                            If bShowSaveOptions = True Then

                                With gSessionWeb
                                    ' The server can veto each save choice, so a value is kept
                                    ' only when both the user and the session allow it.
                                    bSaveAccountName = bSaveAccountName And .AutoLoginAccount
                                    bSaveUserName = bSaveUserName And .AutoLoginUser
                                    bSavePassword = bSavePassword And .AutoLoginPW
                                End With


                                With oLoadSettings

                                    If bSaveAccountName = True Then
                                        .LoginAccount = sLoginAccount
                                    Else
                                        .LoginAccount = ""
                                    End If

                                    If bSaveUserName = True Then
                                        .LoginUserName = sLoginUserName
                                    Else
                                        .LoginUserName = ""
                                    End If

                                    If bSavePassword = True Then
                                        .LoginPassword = sLoginUserPW
                                    Else
                                        .LoginPassword = ""
                                    End If

                                    ' When nothing is left to keep, all stored values are deleted
                                    ' so no earlier login remains.
                                    If .LoginAccount.Length > 0 OrElse .LoginUserName.Length > 0 OrElse .LoginPassword.Length > 0 Then
                                        .SaveRegistrySettings()
                                    Else
                                        .ClearRegistrySettings(True, True, True)
                                    End If

                                End With

                            End If
                        End If

                    End If
                End If

            Loop

            ' The form is closed once here after the loop, whatever the outcome, with ForceClose
            ' set before Close.
            If frmLogin Is Nothing = False Then
                frmLogin.ForceClose = True
                frmLogin.Close()
                frmLogin = Nothing
            End If

            ' The recovery form opens only after the login form is closed, and LoginWeb still
            ' returns -3.
            If bForgotLogin Then
                'user clicked forgot login
                myLoginRecovery()


            End If


        Catch ex As Exception

            ' Any exception gives -734 regardless of any earlier return code. Errors inside Close
            ' are ignored so the form reference is still released.
            lReturn = -734 '-734 = Login connection successful but LoginWeb failed
            If frmLogin Is Nothing = False Then
                Try
                    frmLogin.ForceClose = True
                    frmLogin.Close()
                Catch
                End Try
                frmLogin = Nothing
            End If

        Finally
            ' The default cursor is restored on every exit path, including after an exception.
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try

        Return lReturn

    End Function

    ''' <summary>
    ''' Any error from the recovery form is shown in a message box instead of being passed to
    ''' LoginWeb.
    ''' </summary>
    Private Sub myLoginRecovery()
        Try
            Using frmRedirect As New frmRedirectForgotPassword()
                frmRedirect.ShowDialog()
            End Using


        Catch ex As Exception
            oaMsgBox(Nothing, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the code from LogoutRequest, or -735 if an error is raised, for example when
    ''' gSessionWeb was never set by LoginWeb.
    ''' </summary>
    Public Function LogoutWeb() As Integer

        On Error GoTo Procedure_Error

        Dim lReturn As Integer

        lReturn = gSessionWeb.LogoutRequest()

        ' The session ID and logged-in flag are cleared even when LogoutRequest returns a nonzero
        ' code.
        gCurrentUser.SessionID = "{00000000-0000-0000-0000-000000000000}"
        gCurrentUser.LoggedIn = False

Procedure_Exit:
        On Error Resume Next

        LogoutWeb = lReturn

        Exit Function
Procedure_Error:
        lReturn = -735
        'Cannot logout

        Resume Procedure_Exit

    End Function

    ''' <summary>
    ''' This needs ApiCredentials and ApiHttpClient.gApiHttpClient to be set first. LoginWeb calls
    ''' it right after a successful login.
    ''' </summary>
    Public Sub LoadFeatureStatus()

        Try

            ' Resetting first means any failure leaves an empty result rather than the previous
            ' session's flags.
            gFeatureStatus = New FeatureStatusResult

            Dim request = New DorvaZa.Options.FeatureStatusRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = TimeZoneInfo.Local.Id
            }

            Dim action = New OaApiClient.Options.FeatureStatus(ApiHttpClient.gApiHttpClient)
            ' A nonzero result throws, and the empty Catch swallows it, so callers see only the
            ' empty default gFeatureStatus.
            If action.DoAction(request) <> 0 Then
                Throw New Exception(action.HttpError.Message)
            End If

            Dim result As FeatureStatusResult = action.ResultObject
            ' A Nothing result also leaves the empty default in place.
            If result IsNot Nothing Then
                gFeatureStatus = result

            End If
        Catch
        End Try
    End Sub

End Module
End Namespace
