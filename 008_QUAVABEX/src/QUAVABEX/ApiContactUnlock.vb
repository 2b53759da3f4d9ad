' Releases a contact lock on the server, choosing the lock either by lock id or by entry id. Both
' methods build the same UnlockRequest, set one selector flag with its matching id, and return the
' server result. HTTP failure, permission refusal and exceptions each give Nothing with a message
' in sError.
Option Strict On

Imports OaApiClient.Contact
Imports DorvaZa
Imports DorvaZa.Contact

Namespace QUAVABEX
Public NotInheritable Class ApiContactUnlock

    Public Shared Function UnlockByLockID(ByVal sLockID As String,
                                          Optional ByRef sError As String = Nothing) As UnlockResult
        Try
            ' ByLockID marks LockID as the field that identifies the lock. ByEntryID and EntryID
            ' are left unset in this request.
            Dim request As New UnlockRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = TimeZoneInfo.Local.Id,
                .ByLockID = True,
                .LockID = sLockID
            }

            Dim apiAction As New Unlock(ApiHttpClient.gApiHttpClient)
            If apiAction.DoAction(request) <> OaApiClientActionResult.Success Then
                ' The error text names the selector, so the two unlock failures can be told apart
                ' by message.
                sError = "Unable to unlock " &
                          "by LockID." &
                          Environment.NewLine &
                          Environment.NewLine &
                          apiAction.HttpError.Message
                Return Nothing
            End If

            Dim resultObject As UnlockResult = apiAction.ResultObject
            ' A call that succeeds can still be refused. The result is then discarded, and the
            ' caller sees only "Permission denied".
            If resultObject.PermissionDenied Then
                sError = "Permission denied"
                Return Nothing
            End If

            Return resultObject
        Catch ex As Exception
            ' The whole exception text, not just its message, goes into sError.
            sError = ex.ToString()
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Follows the same steps as UnlockByLockID, but selects the lock through the contact entry id;
    ''' only ByEntryID and EntryID are set.
    ''' </summary>
    Public Shared Function UnlockByEntryID(ByVal sEntryID As String,
                                           Optional ByRef sError As String = Nothing) As UnlockResult
        Try
            Dim request As New UnlockRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = TimeZoneInfo.Local.Id,
                .ByEntryID = True,
                .EntryID = sEntryID
            }

            Dim apiAction As New Unlock(ApiHttpClient.gApiHttpClient)
            If apiAction.DoAction(request) <> OaApiClientActionResult.Success Then
                sError = "Unable to unlock " &
                          "by EntryID." &
                          Environment.NewLine &
                          Environment.NewLine &
                          apiAction.HttpError.Message
                Return Nothing
            End If

            Dim resultObject As UnlockResult = apiAction.ResultObject
            ' The result is returned only when PermissionDenied is False. sError is left untouched
            ' on success.
            If resultObject.PermissionDenied Then
                sError = "Permission denied"
                Return Nothing
            End If

            Return resultObject
        Catch ex As Exception
            sError = ex.ToString()
            Return Nothing
        End Try
    End Function

End Class
End Namespace
