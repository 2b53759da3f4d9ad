' Loads a contact entry's log records, newest first or oldest first as the caller asks, and looks
' up one record by id in the returned list. The lookup works only on a result already fetched by
' GetContactLogs.
Option Strict On

Imports OaApiClient.ContactLog
Imports DorvaZa
Imports DorvaZa.ContactLog

Namespace QUAVABEX
Public NotInheritable Class ApiContactLog

    Public Shared Function GetContactLogs(ByVal sEntryID As String,
                                          SortNewestFirst As Boolean,
                                          Optional ByRef sError As String = Nothing) As GetListResult

        ' Without a Try block, exceptions thrown here or inside DoAction propagate to the caller
        ' instead of filling sError.
        Dim request As New GetListRequest With {
            .aid = ApiCredentials.gApiAid,
            .sid = ApiCredentials.gApiSid,
            .tzid = TimeZoneInfo.Local.Id,
            .EntryID = sEntryID,
            .SortNewestFirst = SortNewestFirst
        }

        Dim apiAction As New GetList(ApiHttpClient.gApiHttpClient)
        If apiAction.DoAction(request) <> OaApiClientActionResult.Success Then
            sError = "Unable to Load the Contact ContactLogs." &
                      Environment.NewLine &
                      Environment.NewLine &
                      apiAction.HttpError.Message
            Return Nothing
        End If

        Dim resultObject As GetListResult = apiAction.ResultObject
        ' Guarantees ContactLogs is a list, possibly empty, whenever a result object comes back. A
        ' Nothing result is left as Nothing.
        If resultObject IsNot Nothing AndAlso resultObject.ContactLogs Is Nothing Then
            resultObject.ContactLogs = New List(Of ContactLogItem)
        End If
        Return resultObject
    End Function

    Public Shared Function ItemFromRecordID(ByVal contact As GetListResult,
                                            ByVal sRecordID As String) As ContactLogItem
        ' The null-conditional chain makes a missing result or list compare as not greater than
        ' zero, so the method returns Nothing. Matching ignores case, and the first match wins.
        If contact?.ContactLogs?.Count > 0 Then
            For Each item As ContactLogItem In contact.ContactLogs
                If item.RecordID.Equals(sRecordID, StringComparison.OrdinalIgnoreCase) Then
                    Return item
                End If
            Next
        End If
        Return Nothing
    End Function

End Class
End Namespace
