' Holds the signed-in session, account and user details plus two cached lists of proxy users, and
' derives display names and account-type flags from them. GetPostLoginData fills both lists and
' the login-recovery flag with one web API call, using the global ApiCredentials values and the
' shared ApiHttpClient.gApiHttpClient, which must already exist. The proxy helpers read only those
' lists, so until GetPostLoginData succeeds they report no proxies.
Namespace QUAVABEX
Public Class AccNetworkLogin

    Public Property ErrorDescription As String = ""
    Public Property LoggedIn As Boolean
    Public Property LoginApp As Integer

    Public Property SessionID As String = "{00000000-0000-0000-0000-000000000000}"
    Public Property AccountID As String = "{00000000-0000-0000-0000-000000000000}"
    Public Property AccountName As String = ""
    Public Property UserID As String = "{00000000-0000-0000-0000-000000000000}"
    Public Property UserName As String = ""
    Public Property UserFirstName As String = ""
    Public Property UserLastName As String = ""

    Public Property IsAdmin As Boolean
    Public Property AppTitle As String = ""
    Public Property UserCountLimit As Integer
    Public Property UserWasLoggedIn As Boolean

    Public Property IsLoginRecoveryDisabled As Boolean

    Public Property ProxyToUsers As List(Of AccNetCacheUser)
    Public Property ProxyOfUsers As List(Of AccNetCacheUser)

    ''' <summary>
    ''' Trims each part and skips blank ones: first " Ann " with last "" gives "Ann", "Ann" and
    ''' "Lee" give "Ann Lee", and both blank gives "no name".
    ''' </summary>
    Public Function UserFullName() As String
        If String.IsNullOrWhiteSpace(UserFirstName) Then
            If String.IsNullOrWhiteSpace(UserLastName) Then
                Return "no name"
            End If
            Return UserLastName.Trim
        Else
            If String.IsNullOrWhiteSpace(UserLastName) Then
                Return UserFirstName.Trim
            End If
            Return String.Concat(UserFirstName.Trim, " ", UserLastName.Trim)
        End If
    End Function

    ''' <summary>
    ''' Returns False when the list is Nothing or empty, or when sUserID fails
    ''' AccGuidHelper.IsValidGuidAndNotNullGuid with format "B"; otherwise True only if some cached
    ''' UserID Equals the given string.
    ''' </summary>
    Public Function IsProxyTo(ByVal sUserID As String) As Boolean
        Dim bReturn As Boolean = False

        If _ProxyToUsers?.Count > 0 AndAlso AccGuidHelper.IsValidGuidAndNotNullGuid(sUserID, "B") Then
            If _ProxyToUsers.Find(Function(p) p.UserID.Equals(sUserID)) IsNot Nothing Then
                bReturn = True
            End If
        End If

        Return bReturn
    End Function

    Public Function ProxyToUsersCount() As Integer
        ' When the list is Nothing, the null-conditional Count yields Nothing, which the If treats
        ' as False, so the method returns 0; ProxyOfUsersCount works the same way.
        If _ProxyToUsers?.Count > 0 Then
            Return _ProxyToUsers.Count
        End If
        Return 0
    End Function

    Public Function ProxyOfUsersCount() As Integer
        If _ProxyOfUsers?.Count > 0 Then
            Return _ProxyOfUsers.Count
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Replaces a Nothing name with "" in the backing field, then drops a leading "quavabex:" in
    ''' any case, e.g. "QUAVABEX:Acme" becomes "Acme".
    ''' </summary>
    Public ReadOnly Property AccountNameNoQuavabex As String
        Get
            If _AccountName Is Nothing Then
                _AccountName = ""
            End If
            If _AccountName.StartsWith("quavabex:", StringComparison.OrdinalIgnoreCase) Then
                Return _AccountName.Substring("quavabex:".Length)
            End If
            Return _AccountName
        End Get
    End Property

    Public ReadOnly Property IsSingleUser As Boolean
        Get
            ' True for limits of 0 or 1, including the Integer default of 0 when UserCountLimit
            ' was never set.
            Return _UserCountLimit <= 1
        End Get
    End Property

    Public ReadOnly Property IsQuavabexAccount As Boolean
        Get
            ' Matches the whole name against one fixed value, ignoring case, unlike
            ' IsUserType_QUAVABEX, which tests only a prefix.
            Return AccountName.Equals("bdstest", StringComparison.OrdinalIgnoreCase)
        End Get
    End Property

    Public ReadOnly Property IsUserType_QUAVABEX As Boolean
        Get
            Return _AccountName.StartsWith("quavabex:", StringComparison.OrdinalIgnoreCase)
        End Get
    End Property

    Public ReadOnly Property IsUserType_QUAVABEXRalph As Boolean
        Get
            Try
                ' Needs both the "quavabex:" prefix and the user name "demouser"; any exception
                ' thrown by the test yields False.
                Return _AccountName.StartsWith("quavabex:", StringComparison.OrdinalIgnoreCase) AndAlso _UserName.Equals("demouser", StringComparison.OrdinalIgnoreCase)
            Catch
            End Try
            Return False
        End Get
    End Property

    Public Function GetFirstLast() As String
        On Error Resume Next
        Dim sName As String

        ' Unlike UserFullName, trims only the ends of the joined text, so both blank gives "" and
        ' inner spaces stay: "Ann " and "Lee" give "Ann  Lee".
        sName = String.Concat(_UserFirstName, " ", _UserLastName).Trim
        Return sName

    End Function

    ''' <summary>
    ''' Returns 0 on success, -101 when the HTTP call fails or a runtime error occurs, and -102 when
    ''' the API denies permission. Both lists are cleared first, so after any failure the count
    ''' helpers return 0.
    ''' </summary>
    Public Function GetPostLoginData() As Integer
        On Error GoTo PROC_ERR

        Dim result As Integer
        _ErrorDescription = ""
        _ProxyToUsers = Nothing
        _ProxyOfUsers = Nothing

        Dim request As New DorvaZa.UserName.GetListRequest With {
            .aid = ApiCredentials.gApiAid,
            .sid = ApiCredentials.gApiSid,
            .tzid = TimeZoneInfo.Local.Id,
            .UserID = ApiCredentials.gApiUid,
            .GetUser = True,
            .GetProxyToUsers = True,
            .GetProxyOfUsers = True
        }

        Dim httpStatus As Integer = 0
        Dim httpClient As OaApiClient.UserName.GetList = Nothing
        Dim response As DorvaZa.UserName.GetListResult = Nothing

        ' Debug.Assert runs only in debug builds, so release builds rely on the shared client
        ' having been created before this call.
        System.Diagnostics.Debug.Assert(ApiHttpClient.gApiHttpClient IsNot Nothing, "ApiHttpClient.gApiHttpClient should be set elsewhere")
        httpClient = New OaApiClient.UserName.GetList(ApiHttpClient.gApiHttpClient)
        httpStatus = httpClient.DoAction(request)

        If httpStatus <> 0 Then
            'httpClient.HttpError is set
            ErrorDescription = httpClient.HttpError.Message
            result = -101 'error_proxy_user_from_webapi
        Else
            response = httpClient.ResultObject

            If response.PermissionDenied Then
                ErrorDescription = "Permission denied"
                result = -102 'error_proxy_user_permission_denied
            End If
        End If

        ' result is an Integer, so comparing it with Nothing tests for 0, which remains only when
        ' neither failure branch ran.
        If result = Nothing Then
            _IsLoginRecoveryDisabled = response.User.IsLoginRecoveryDisabled

            ' The list is created even when the response has no proxies, so after success it
            ' exists, possibly empty.
            _ProxyToUsers = New List(Of AccNetCacheUser)
            If response.ProxyToUsers?.Count > 0 Then
                For Each oUser In response.ProxyToUsers
                    Dim objProxyToAccUser As New AccNetCacheUser With {
                        .UserID = oUser.UserID,
                        .First = oUser.First,
                        .Last = oUser.Last,
                        .IsDisabled = oUser.IsDisabled,
                        .IsQuavabexUser = oUser.IsQUAVABEXUser
                    }
                    _ProxyToUsers.Add(objProxyToAccUser)
                Next
            End If

            _ProxyOfUsers = New List(Of AccNetCacheUser)
            If response.ProxyOfUsers?.Count > 0 Then
                For Each oUser In response.ProxyOfUsers
                    Dim objProxyOfAccUser As New AccNetCacheUser With {
                        .UserID = oUser.UserID,
                        .First = oUser.First,
                        .Last = oUser.Last,
                        .IsDisabled = oUser.IsDisabled,
                        .IsQuavabexUser = oUser.IsQUAVABEXUser
                    }
                    _ProxyOfUsers.Add(objProxyOfAccUser)
                Next

            End If
        End If

PROC_EXIT:
        On Error Resume Next
        Return result

PROC_ERR:
        ' Appends rather than replaces, adding one line with the object's ToString, the method
        ' name, the error text and the error number in hex.
        _ErrorDescription &= ToString() & ": GetPostLoginData : " & Err.Description & " (" & Hex(Err.Number) & ")" & Environment.NewLine
        result = -101 'error_proxy_user_from_webapi
        Resume PROC_EXIT

    End Function

End Class
End Namespace
