' Holds the signed-in session: account, user and admin details set by callers, plus proxy
' relationships loaded by GetPostLoginData. GetPostLoginData asks the user-name API for the
' current API user with both proxy lists and copies them into AccNetCacheUser lists. IsProxyTo and
' the count functions read those lists and treat a missing list as empty. The remaining members
' derive display names and account or user-type flags from the stored name strings.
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


    Public Function UserFullName() As String

        ' Each part is trimmed separately, e.g. First " Ann " and Last "" give "Ann", and two
        ' blank names give "no name".
        If String.IsNullOrWhiteSpace(UserFirstName) Then

            If String.IsNullOrWhiteSpace(UserLastName) Then
                Return "no name"
            Else
                Return UserLastName.Trim()
            End If

        Else

            If String.IsNullOrWhiteSpace(UserLastName) Then
                Return UserFirstName.Trim()
            Else
                Return UserFirstName.Trim() & " " & UserLastName.Trim()
            End If

        End If


    End Function

    ''' <summary>
    ''' True only when the proxy lists are loaded, the ID passes the GUID check and a ProxyToUsers
    ''' entry's UserID matches it exactly, case included.
    ''' </summary>
    Public Function IsProxyTo(sUserID As String) As Boolean

        Dim result = False

        If ProxyToUsers?.Count > 0 Then
            If AccGuidHelper.IsValidGuidAndNotNullGuid(sUserID, "B") Then
                If ProxyToUsers.Find(Function(p) p.UserID.Equals(sUserID)) IsNot Nothing Then
                    result = True
                End If
            End If
        End If

        Return result

    End Function

    Public Function ProxyToUsersCount() As Integer
        If ProxyToUsers?.Count > 0 Then
            Return ProxyToUsers.Count
        Else
            Return 0
        End If
    End Function

    Public Function ProxyOfUsersCount() As Integer
        If ProxyOfUsers?.Count > 0 Then
            Return ProxyOfUsers.Count
        Else
            Return 0
        End If
    End Function

    Public ReadOnly Property AccountNameNoQuavabex As String
        Get


            ' The getter writes "" back into AccountName when it is Nothing, so reading this
            ' property also changes the stored name.
            If AccountName Is Nothing Then AccountName = ""

            ' The prefix match ignores case, e.g. "QUAVABEX:acme" returns "acme".
            If AccountName.StartsWith("quavabex:", StringComparison.OrdinalIgnoreCase) Then
                Return AccountName.Substring("quavabex:".Length)
            Else
                Return AccountName
            End If


        End Get
    End Property

    Public ReadOnly Property IsSingleUser As Boolean
        Get
            ' Reads the backing field, so a limit of 0 or a negative value also counts as
            ' single-user.
            Return _UserCountLimit <= 1
        End Get
    End Property

    Public ReadOnly Property IsQuavabexAccount As Boolean
        Get
            Return AccountName.Equals("bdstest",
                               StringComparison.OrdinalIgnoreCase)
        End Get
    End Property

    Public ReadOnly Property IsUserType_QUAVABEX As Boolean
        Get
            Return _AccountName.StartsWith("quavabex:", StringComparison.OrdinalIgnoreCase)
        End Get
    End Property

    Public ReadOnly Property IsUserType_QUAVABEXWelnoza As Boolean
        Get
            Try
                ' The Try turns any exception, such as a Nothing account or user name, into False.
                Return _AccountName.StartsWith("quavabex:", StringComparison.OrdinalIgnoreCase) AndAlso
                    _UserName.Equals("sampleuser", StringComparison.OrdinalIgnoreCase)
            Catch
                Return False
            End Try
        End Get
    End Property

    Public Function GetFirstLast() As String

        On Error Resume Next
        ' Unlike UserFullName, the parts are not trimmed individually, and blank names give ""
        ' rather than "no name".
        Return (_UserFirstName & " " & _UserLastName).Trim

    End Function

    Public Function GetPostLoginData() As Integer
        On Error GoTo GetPostLoginData_Error

        ' The proxy lists are set to Nothing first, so after any failure they stay Nothing and the
        ' count functions return 0.
        _ErrorDescription = ""

        _ProxyToUsers = Nothing
        _ProxyOfUsers = Nothing

        ' The request uses ApiCredentials.gApiUid, not this object's UserID property.
        Dim request = New DorvaZa.UserName.GetListRequest() With
            {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = TimeZoneInfo.Local.Id,
                .UserID = ApiCredentials.gApiUid,
                .GetUser = True,
                .GetProxyToUsers = True,
                .GetProxyOfUsers = True
            }

        Dim result As DorvaZa.UserName.GetListResult = Nothing
        Dim apiClient As New OaApiClient.UserName.GetList(ApiHttpClient.gApiHttpClient)

        If apiClient.DoAction(request) <> 0 Then
            ErrorDescription = apiClient.HttpError.Message
            GetPostLoginData = -101
        Else
            result = apiClient.ResultObject
            If result.PermissionDenied Then
                ErrorDescription = "Permission denied"
                GetPostLoginData = -102
            End If
        End If

        ' Zero means neither failure branch set a code; result is read only on this path.
        If GetPostLoginData = 0 Then

            With result

                ' A Nothing User raises an error here and is reported through the -101 error
                ' handler, leaving the proxy lists Nothing.
                _IsLoginRecoveryDisabled = .User.IsLoginRecoveryDisabled

                ' The lists are created even when the API returns none, so an empty list means
                ' loaded with no proxies while Nothing means not loaded.
                _ProxyToUsers = New List(Of AccNetCacheUser)

                If .ProxyToUsers?.Count > 0 Then
                    For Each proxyUser In .ProxyToUsers

                        Dim f As New AccNetCacheUser With {
                            .UserID = proxyUser.UserID,
                            .First = proxyUser.First,
                            .Last = proxyUser.Last,
                            .IsDisabled = proxyUser.IsDisabled,
                            .IsQuavabexUser = proxyUser.IsQUAVABEXUser
                         }
                        _ProxyToUsers.Add(f)

                    Next
                End If

                _ProxyOfUsers = New List(Of AccNetCacheUser)

                If .ProxyOfUsers?.Count > 0 Then
                    For Each proxyUser In .ProxyOfUsers

                        Dim f As New AccNetCacheUser With {
                            .UserID = proxyUser.UserID,
                            .First = proxyUser.First,
                            .Last = proxyUser.Last,
                            .IsDisabled = proxyUser.IsDisabled,
                            .IsQuavabexUser = proxyUser.IsQUAVABEXUser
                         }
                        _ProxyOfUsers.Add(f)

                    Next
                End If

            End With

        End If

GetPostLoginData_CleanExit:

        On Error Resume Next
        Exit Function

GetPostLoginData_Error:

        ' Unexpected errors share -101 with HTTP failures, so only ErrorDescription tells them
        ' apart.
        _ErrorDescription = _ErrorDescription & Me.ToString & ": GetPostLoginData : " & Err.Description & " (" & Hex(Err.Number) & ")" & System.Environment.NewLine
        GetPostLoginData = -101

        Resume GetPostLoginData_CleanExit

    End Function

End Class
End Namespace
