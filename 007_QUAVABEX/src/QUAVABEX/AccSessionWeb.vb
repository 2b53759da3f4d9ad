' Holds the state of one web login session and runs login and logout through the API client. The
' caller fills in AccountName, UserName, UserPassword and LoginApp, then calls LoginRequest, which
' hands off to myLoginWeb. On success the server's session, user and auto-login fields are copied
' into the private fields. On failure a negative code is returned and the reason is left in
' ErrorDescription. The Boolean helper properties are worked out from the stored account name,
' user name and user-count limit, so they only mean something once those are set.
Imports OaApiClient
Imports DorvaZa
Namespace QUAVABEX
Public Class AccSessionWeb

  ''' <summary>
  ''' Reason for the last failed login or logout; myLoginWeb resets it to "" after a successful
  ''' login, and it is read through ErrorDescription.
  ''' </summary>
  Private msErrorDescription As String = ""
  Private msErrorLink As String = ""
  Private msPostLoginMessage As String = ""
  Private msSessionID As String = ""
  Private msAccountID As String = ""
  Private msAccountName As String = ""
  Private msUserName As String = ""
  Private msUserPassword As String = ""
  Private msUserID As String = ""
  Private msUserFirstName As String = ""
  Private msUserLastName As String = ""
  Private mbUserIsAdmin As Boolean = False
  Private mbUserWasLoggedIn As Boolean = False
  Private mbAutoLoginAccount As Boolean = False
  Private mbAutoLoginUser As Boolean = False
  Private mbAutoLoginPW As Boolean = False
  ''' <summary>
  ''' Maximum number of users for the account, as the server reports at login; it stays 0 until a
  ''' login succeeds, and IsSingleUser treats 0 as single-user.
  ''' </summary>
  Private miUserCountLimit As Integer = 0
  Private miUserCountActive As Integer = 0
  Private mlLoginApp As Integer = 0
  Private mlLoginVersion As Integer = 0
  Private msPBName As String = ""

  Public Sub New()
    On Error Resume Next
  End Sub

  Friend ReadOnly Property ErrorDescription As String
    Get
      Return msErrorDescription
    End Get
  End Property

  Friend ReadOnly Property ErrorLink As String
    Get
      Return msErrorLink
    End Get
  End Property

  Friend Property PostLoginMessage As String
    Get
      Return msPostLoginMessage
    End Get
    Set(value As String)
      msPostLoginMessage = value
    End Set
  End Property

  Friend Property SessionID As String
    Get
      Return msSessionID
    End Get
    Set(value As String)
      msSessionID = value
    End Set
  End Property

  Friend Property AccountID As String
    Get
      Return msAccountID
    End Get
    Set(value As String)
      msAccountID = value
    End Set
  End Property

  Friend Property AccountName As String
    Get
      Return msAccountName
    End Get
    Set(value As String)
      msAccountName = value
    End Set
  End Property

  Friend Property UserName As String
    Get
      Return msUserName
    End Get
    Set(value As String)
      msUserName = value
    End Set
  End Property

  Friend Property UserPassword As String
    Get
      Return msUserPassword
    End Get
    Set(value As String)
      msUserPassword = value
    End Set
  End Property

  Friend Property UserID As String
    Get
      Return msUserID
    End Get
    Set(value As String)
      msUserID = value
    End Set
  End Property

  Friend Property UserFirstName As String
    Get
      Return msUserFirstName
    End Get
    Set(value As String)
      msUserFirstName = value
    End Set
  End Property

  Friend Property UserLastName As String
    Get
      Return msUserLastName
    End Get
    Set(value As String)
      msUserLastName = value
    End Set
  End Property

  Friend Property UserIsAdmin As Boolean
    Get
      Return mbUserIsAdmin
    End Get
    Set(value As Boolean)
      mbUserIsAdmin = value
    End Set
  End Property

  Friend Property UserWasLoggedIn As Boolean
    Get
      Return mbUserWasLoggedIn
    End Get
    Set(value As Boolean)
      mbUserWasLoggedIn = value
    End Set
  End Property

  Friend Property UserCountLimit As Integer
    Get
      Return miUserCountLimit
    End Get
    Set(value As Integer)
      miUserCountLimit = value
    End Set
  End Property

  Friend Property UserCountActive As Integer
    Get
      Return miUserCountActive
    End Get
    Set(value As Integer)
      miUserCountActive = value
    End Set
  End Property

  Public ReadOnly Property IsSingleUser As Boolean
    Get
      ' Limits of 0 and 1 both count as single-user, so before any successful login (limit still
      ' 0) this is True, while a limit of 5 gives False.
      Return (miUserCountLimit <= 1)
    End Get
  End Property

  Public ReadOnly Property IsQuavabexAccount As Boolean
    Get
      ' Compares the whole account name ignoring case, so a differently cased spelling matches but
      ' a name with any extra characters does not.
      Return AccountName.Equals("bdstest", StringComparison.OrdinalIgnoreCase)
    End Get
  End Property

  Public ReadOnly Property UserIsQUAVABEX As Boolean
    Get
      ' Prefix test ignoring case: an account name that begins with the prefix in any casing
      ' matches, while one holding the prefix further in does not.
      Return msAccountName.StartsWith("quavabex:", StringComparison.OrdinalIgnoreCase)
    End Get
  End Property

  Public ReadOnly Property UserIsQUAVABEXRalph As Boolean
    Get
      ' True only when both the prefixed account name and one specific user name match, each
      ' compared ignoring case.
      Return (msAccountName.StartsWith("quavabex:", StringComparison.OrdinalIgnoreCase) AndAlso
              msUserName.Equals("jdoe", StringComparison.OrdinalIgnoreCase))
    End Get
  End Property

  Friend Property LoginApp As Integer
    Get
      Return mlLoginApp
    End Get
    Set(value As Integer)
      mlLoginApp = value
    End Set
  End Property

  Friend Property LoginVersion As Integer
    Get
      Return mlLoginVersion
    End Get
    Set(value As Integer)
      mlLoginVersion = value
    End Set
  End Property

  Friend Property PBName As String
    Get
      Return msPBName
    End Get
    Set(value As String)
      msPBName = value
    End Set
  End Property

  Friend Property AutoLoginAccount As Boolean
    Get
      Return mbAutoLoginAccount
    End Get
    Set(value As Boolean)
      mbAutoLoginAccount = value
    End Set
  End Property

  Friend Property AutoLoginUser As Boolean
    Get
      Return mbAutoLoginUser
    End Get
    Set(value As Boolean)
      mbAutoLoginUser = value
    End Set
  End Property

  Friend Property AutoLoginPW As Boolean
    Get
      Return mbAutoLoginPW
    End Get
    Set(value As Boolean)
      mbAutoLoginPW = value
    End Set
  End Property

  ''' <summary>
  ''' Entry point for login; returns 0 on success or the negative code from myLoginWeb (-101 HTTP
  ''' failure, -102 permission denied, -103 rejected credentials, -100 exception). Only an error
  ''' that escapes myLoginWeb reaches PROC_ERR, which also maps to -100.
  ''' </summary>
  Friend Function LoginRequest() As Integer
    On Error GoTo PROC_ERR

    msPostLoginMessage = ""
    msErrorDescription = ""
    msErrorLink = ""

    Dim lResult As Integer = myLoginWeb()

PROC_EXIT:
    On Error Resume Next
    Return lResult

PROC_ERR:
    msErrorDescription = Err.Description
    lResult = -100
    Resume PROC_EXIT
  End Function

  ''' <summary>
  ''' Sends the stored credentials and maps the server's answer to a result code; lResult starts at
  ''' 0, so 0 comes back only when every check below passes.
  ''' </summary>
  Private Function myLoginWeb() As Integer

    Dim lResult As Integer
    Dim sError As String = ""

    Try
      msPostLoginMessage = ""
      msErrorDescription = ""
      msErrorLink = ""

      ' create LoginRequest Model
      Dim lr As New DorvaZa.Session.LoginRequest With {
        .AccountName = AccountName,
        .UserName = UserName,
        .UserPassword = UserPassword,
        .LoginApp = LoginApp,
        .AppVersion = My.Application.Info.Version.ToString,
        .GetPhoneBookName = True
      }
      ' The request above carries the running assembly's version and asks for the phone book name;
      ' the call goes through the program-wide client in ApiHttpClient.gApiHttpClient.
      Dim cSession As New OaApiClient.Session.Login(ApiHttpClient.gApiHttpClient)
      ' A nonzero return from DoAction means the HTTP exchange itself failed, so no result object
      ' is read and the HttpError message becomes the error text.
      If cSession.DoAction(lr) <> 0 Then
        lResult = -101
        sError = cSession.HttpError.Message
      Else
        Dim loResult As DorvaZa.Session.LoginResult = cSession.ResultObject
        ' Permission denial is checked before IsSuccess, so a denied login reports -102 with its
        ' fixed text even if the server also marks it unsuccessful.
        If loResult.PermissionDenied Then
          lResult = -102
          sError = "You do not have permission for this operation."
        ElseIf (loResult.IsSuccess = False) Then
          lResult = -103
          ' A blank or whitespace-only server message falls back to a generic credentials prompt;
          ' otherwise the trimmed server text is shown.
          If String.IsNullOrWhiteSpace(loResult.InfoMessage) Then
            sError = "Please enter the correct login credentials."
          Else
            sError = loResult.InfoMessage.Trim
          End If
        Else
          ' Session fields are overwritten only here. The account name, user name and password
          ' sent in the request stay as entered, and the server's info message becomes
          ' PostLoginMessage rather than an error.
          With loResult
            SessionID = .SessionID
            AccountID = .AccountID
            UserID = .UserID
            UserFirstName = .UserFirstName
            UserLastName = .UserLastName
            UserIsAdmin = .IsAdmin
            UserCountLimit = .UserCountLimit
            UserWasLoggedIn = .WasLoggedIn
            AutoLoginAccount = .AutoLoginAccount
            AutoLoginUser = .AutoLoginUser
            AutoLoginPW = .AutoLoginPassword
            PBName = .PhoneBookName
            PostLoginMessage = .InfoMessage
          End With
        End If
      End If

    Catch ex As Exception
      ' ex.ToString keeps the exception type and stack trace, not only the message.
      sError = ex.ToString
      lResult = -100
    Finally
      ' Runs on every path, so ErrorDescription ends as "" after a successful login and holds the
      ' failure text otherwise.
      msErrorDescription = sError
    End Try

    Return lResult

  End Function

  ''' <summary>
  ''' Ends the session through ApiSession.Logout and returns its code; an error raised there becomes
  ''' -100 with its text in ErrorDescription, and the message Logout passes back is not kept.
  ''' </summary>
  Friend Function LogoutRequest() As Integer
    On Error GoTo PROC_ERR

    Dim sMsg As String = Nothing 'reference to an actual value for ByRef below
    Dim lResult As Integer = ApiSession.Logout(sMsg)

PROC_EXIT:
    On Error Resume Next
    Return lResult

PROC_ERR:
    msErrorDescription = Err.Description
    lResult = -100
    Resume PROC_EXIT
  End Function

End Class  ' AccSessionWeb
End Namespace
