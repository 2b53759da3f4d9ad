' Records one log entry of topic, item key and value through the log API for a given user, and
' defaults to the shared user ID.
Imports QUAVABEX.ApiCredentials

Namespace QUAVABEX
Public NotInheritable Class ApiLog

  Public Shared Function Add(ByVal sTopic As String,
                             ByVal sItemKey As String,
                             ByVal sItemValue As String,
                             Optional ByVal sUserID As String = Nothing,
                             Optional ByRef sError As String = Nothing) As Integer

    ' Only Nothing selects the shared gApiUid, and any other value, including an empty string, is
    ' sent as given.
    If sUserID Is Nothing Then sUserID = ApiCredentials.gApiUid

    Dim oReq As New DorvaZa.Log.AddRequest
    oReq.aid = ApiCredentials.gApiAid
    oReq.sid = ApiCredentials.gApiSid
    oReq.tzid = System.TimeZoneInfo.Local.Id

    oReq.UserID = sUserID
    oReq.Topic = sTopic
    oReq.ItemKey = sItemKey
    oReq.ItemValue = sItemValue

    Dim oApi As OaApiClient.Log.Add = New OaApiClient.Log.Add(ApiHttpClient.gApiHttpClient)
    If oApi.DoAction(oReq) <> 0 Then
      sError = "Unable to add the log item." & System.Environment.NewLine & System.Environment.NewLine & oApi.HttpError.Message
      ' Failure returns -101, while success reaches End Function and returns Integer's default of
      ' 0.
      Return -101
    End If


  End Function


End Class
End Namespace
