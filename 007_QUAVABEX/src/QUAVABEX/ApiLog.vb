' Sends one log entry to the server through the shared HTTP client, tagged with the stored
' application and session IDs and the local time zone. Returns 0 on success, because the result is
' never assigned on that path. Returns -101 with a message in sError when the call fails.
Namespace QUAVABEX
    Public NotInheritable Class ApiLog
        Public Shared Function Add(
            sTopic As String,
            sItemKey As String,
            sItemValue As String,
            Optional sUserID As String = Nothing,
            Optional ByRef sError As String = Nothing) As Integer
            ' Only Nothing falls back to the stored user ID; an empty string is sent as given.
            If sUserID Is Nothing Then
                sUserID = ApiCredentials.gApiUid
            End If

            Dim req As New DorvaZa.Log.AddRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = TimeZoneInfo.Local.Id,
                .UserID = sUserID,
                .Topic = sTopic,
                .ItemKey = sItemKey,
                .ItemValue = sItemValue
                }

            Dim m As New OaApiClient.Log.Add(ApiHttpClient.gApiHttpClient)
            Dim iErr As OaApiClient.HttpClientBase.HttpError = m.DoAction(req)

            If iErr <> OaApiClient.HttpClientBase.HttpError.Success Then

                sError = "Unable to add the log item." & Environment.NewLine & Environment.NewLine & m.HttpError.Message
                Return -101

            End If

        End Function
    End Class
End Namespace
