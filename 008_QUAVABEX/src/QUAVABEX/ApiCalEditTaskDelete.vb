' Deletes one task by id through the remote API and reports every failure as Nothing plus an
' sError message.
Imports System.Runtime.CompilerServices
Imports DorvaZa.CalEdit

Namespace QUAVABEX
Public NotInheritable Class ApiCalEditTaskDelete
    Public Shared Function DeleteTask(sTaskID As String, Optional ByRef sError As String = Nothing) As DeleteTaskResult
        Try
            Dim vRequest = New DeleteTaskRequest()
            vRequest.aid = ApiCredentials.gApiAid
            vRequest.sid = ApiCredentials.gApiSid
            vRequest.tzid = TimeZoneInfo.Local.Id
            vRequest.TaskID = sTaskID

            Dim vClient = New OaApiClient.CalEdit.DeleteTask(ApiHttpClient.gApiHttpClient)
            If vClient.DoAction(vRequest) <> 0 Then
                sError = "Unable to get the Task." & Environment.NewLine & Environment.NewLine & vClient.HttpError.Message
                Return Nothing
            End If

            Dim vResult As DeleteTaskResult = vClient.ResultObject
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
