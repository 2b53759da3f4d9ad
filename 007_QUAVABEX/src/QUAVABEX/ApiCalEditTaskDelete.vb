' Deletes a task on the server by its id with one API call. It sends the same credentials and time
' zone as the other calendar calls, and returns the server's result. It returns Nothing with
' sError set when the HTTP call fails, when permission is denied, or when an exception is thrown.
#Region " Imports "

Imports System.Net.Http
Imports System.Net.Http.Headers
Imports OaApiClient.CalEdit
Imports DorvaZa
Imports DorvaZa.CalEdit
Imports QUAVABEX.FormModels

#End Region

Namespace QUAVABEX
Public NotInheritable Class ApiCalEditTaskDelete

#Region " DeleteTask Web Api "

    Public Shared Function DeleteTask(sTaskID As String,
                                      Optional ByRef sError As String = Nothing
                                      ) As DorvaZa.CalEdit.DeleteTaskResult
        Try
            Dim request As New DorvaZa.CalEdit.DeleteTaskRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = System.TimeZoneInfo.Local.Id
            }

            request.TaskID = sTaskID

            'Send Api Request to Server

            Dim apiaction As New OaApiClient.CalEdit.DeleteTask(ApiHttpClient.gApiHttpClient)

            ' Any nonzero return from DoAction counts as failure, and the message is built from
            ' fixed text and the HTTP error's message.
            If apiaction.DoAction(request) <> 0 Then
                'There was a problem with the Api call
                sError = "Unable to get the Task." & Environment.NewLine & Environment.NewLine & apiaction.HttpError.Message
                Return Nothing
            End If

            'No error, so get the result from the action object
            Dim result = apiaction.ResultObject

            ' A denied delete returns Nothing instead of the result, so callers cannot tell it
            ' from an HTTP failure except by the text in sError.
            If result.PermissionDenied Then
                sError = "Permission denied"
                Return Nothing
            End If

            Return result

        Catch ex As Exception
            sError = ex.ToString()
        End Try

        Return Nothing
    End Function

#End Region

End Class
End Namespace
