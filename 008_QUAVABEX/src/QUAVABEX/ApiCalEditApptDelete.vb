' Deletes one appointment by id through the remote API and reports every failure as Nothing plus
' an sError message.
Imports System.Runtime.CompilerServices
Imports DorvaZa.CalEdit

Namespace QUAVABEX
Public NotInheritable Class ApiCalEditApptDelete
    Public Shared Function DeleteAppt(sApptID As String, Optional ByRef sError As String = Nothing) As DeleteApptResult
        Try
            Dim vRequest = New DeleteApptRequest()
            vRequest.aid = ApiCredentials.gApiAid
            vRequest.sid = ApiCredentials.gApiSid
            vRequest.tzid = TimeZoneInfo.Local.Id
            vRequest.ApptID = sApptID

            Dim vClient = New OaApiClient.CalEdit.DeleteAppt(ApiHttpClient.gApiHttpClient)
            If vClient.DoAction(vRequest) <> 0 Then
                sError = "Unable to get the Appt." & Environment.NewLine & Environment.NewLine & vClient.HttpError.Message
                Return Nothing
            End If

            Dim vResult As DeleteApptResult = vClient.ResultObject
            ' A call that reaches the server can still be refused, and the result is then
            ' discarded so callers see only Nothing.
            If vResult.PermissionDenied Then
                sError = "Permission denied"
                Return Nothing
            End If
            Return vResult

        Catch ex As Exception
            ' Any exception inside the Try block lands here, and its full ToString text, stack
            ' trace included, becomes sError.
            sError = ex.ToString()
        End Try

        Return Nothing
    End Function

End Class
End Namespace
