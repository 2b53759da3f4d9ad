' Runs session calls against the web API: logging out, checking that the current session is still
' valid, and fetching recovery and account status. Each builds its request from the shared
' ApiCredentials values and the local time-zone ID and sends it through the shared HTTP client.
' Logout and Validate report through integer codes, with -101 for an HTTP failure, while the two
' status calls return the result object or Nothing.
Imports QUAVABEX.ApiCredentials

Namespace QUAVABEX
Public NotInheritable Class ApiSession

  Public Shared Function Logout(Optional ByRef sError As String = Nothing) As Integer

    Dim oReq As New DorvaZa.Session.LogoutRequest
    oReq.aid = ApiCredentials.gApiAid
    oReq.sid = ApiCredentials.gApiSid
    oReq.tzid = System.TimeZoneInfo.Local.Id

    Dim oApi As OaApiClient.Session.Logout = New OaApiClient.Session.Logout(ApiHttpClient.gApiHttpClient)
    If oApi.DoAction(oReq) <> 0 Then
      sError = oApi.HttpError.Message
      ' Success falls through to End Function and returns Integer's default of 0.
      Return -101
    End If

  End Function


  Public Shared Function Validate(Optional ByRef sError As String = Nothing) As Integer

    Dim oReq As New DorvaZa.Session.ValidateRequest
    oReq.aid = ApiCredentials.gApiAid
    oReq.sid = ApiCredentials.gApiSid
    oReq.tzid = System.TimeZoneInfo.Local.Id

    Dim api As OaApiClient.Session.Validate = New OaApiClient.Session.Validate(ApiHttpClient.gApiHttpClient)
    If api.DoAction(oReq) <> 0 Then
      sError = api.HttpError.Message
      Return -101
    End If

    ' Permission is checked before validity, so a denied user sees the permission message even
    ' when the session has also lapsed. Both cases return 1, leaving 0 for a valid session only.
    If api.ResultObject.PermissionDenied Then
      sError = "You do not have permission to this application."
      Return 1
    End If

    If Not api.ResultObject.IsValid Then
      sError = "Your login session is no longer valid. Exit the application and login again."
      Return 1
    End If

    Return 0

  End Function

  Public Shared Function RecoveryStatus(Optional ByRef sError As String = Nothing) As DorvaZa.Session.RecoveryStatusResult

    Dim oReq As New DorvaZa.Session.RecoveryStatusRequest
    oReq.aid = ApiCredentials.gApiAid
    oReq.sid = ApiCredentials.gApiSid
    oReq.tzid = System.TimeZoneInfo.Local.Id

    Dim api As OaApiClient.Session.RecoveryStatus = New OaApiClient.Session.RecoveryStatus(ApiHttpClient.gApiHttpClient)
    If api.DoAction(oReq) <> 0 Then
      sError = api.HttpError.Message
      Return Nothing
    End If

    ' A denied permission becomes Nothing plus a message, so a non-Nothing return means the call
    ' succeeded and access was granted.
    If api.ResultObject.PermissionDenied Then
      sError = "You do not have permission for this operation."
      Return Nothing
    End If

    Return api.ResultObject

  End Function

  Public Shared Function AccountStatus(Optional ByRef sError As String = Nothing) As DorvaZa.Session.AccountStatusResult

    Dim oReq As New DorvaZa.Session.AccountStatusRequest
    oReq.aid = ApiCredentials.gApiAid
    oReq.sid = ApiCredentials.gApiSid
    oReq.tzid = System.TimeZoneInfo.Local.Id

    Dim api As OaApiClient.Session.AccountStatus = New OaApiClient.Session.AccountStatus(ApiHttpClient.gApiHttpClient)
    If api.DoAction(oReq) <> 0 Then
      sError = api.HttpError.Message
      Return Nothing
    End If

    If api.ResultObject.PermissionDenied Then
      sError = "You do not have permission for this operation."
      Return Nothing
    End If

    Return api.ResultObject

  End Function

End Class
End Namespace
