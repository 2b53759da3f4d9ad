' Fetches the account's user names from the user-name API and formats one user's name for display.
Namespace QUAVABEX
Public NotInheritable Class ApiUserName

  Public Shared Function GetAll(ByVal bIncludeInactive As Boolean, Optional ByRef sError As String = Nothing) As List(Of DorvaZa.UserName.UserNameItem)
    Dim oReq As New DorvaZa.UserName.GetAllRequest
    oReq.aid = ApiCredentials.gApiAid
    oReq.sid = ApiCredentials.gApiSid
    oReq.tzid = System.TimeZoneInfo.Local.Id

    oReq.IncludeInactive = bIncludeInactive

    Dim api As OaApiClient.UserName.GetAll = New OaApiClient.UserName.GetAll(ApiHttpClient.gApiHttpClient)
    If api.DoAction(oReq) <> 0 Then
      sError = api.HttpError.Message
      Return Nothing
    End If

    If api.ResultObject.PermissionDenied Then
      sError = "Permission denied"
      Return Nothing
    End If

    ' Hands back the Users list held by the result object directly.
    Return api.ResultObject.Users

  End Function

End Class

Public NotInheritable Class ApiUserNameItem

  Public Shared Function FormatName(ByVal obj As DorvaZa.UserName.UserNameItem) As String
    Dim str As String = FirstAndLastName(obj)
    ' The suffix marks disabled users: First "Ann", Last "Lee" and disabled gives "Ann Lee
    ' (inactive)".
    If obj.IsDisabled Then
      Return str & " (inactive)"
    Else
      Return str
    End If
  End Function

  Public Shared Function FirstAndLastName(ByVal obj As DorvaZa.UserName.UserNameItem) As String
    If obj Is Nothing Then Return ""
    ' Nothing parts are replaced by "" on the passed object itself, which is a visible side
    ' effect. Trimming each part and then the whole means " Ann " with no last name gives "Ann".
    If obj.First Is Nothing Then obj.First = ""
    If obj.Last Is Nothing Then obj.Last = ""
    Return (obj.First.Trim & " " & obj.Last.Trim).Trim
  End Function

End Class
End Namespace
