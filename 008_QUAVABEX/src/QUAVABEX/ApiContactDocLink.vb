' Loads the document links of a contact entry in the requested sort order, and finds one by record
' id within an already loaded result. ItemFromRecordID searches the list that GetContactDocLinks
' returned and does not call the server again.
Option Strict On

Imports OaApiClient.ContactDocLink
Imports DorvaZa
Imports DorvaZa.ContactDocLink

Namespace QUAVABEX
Public NotInheritable Class ApiContactDocLink

    Public Shared Function GetContactDocLinks(ByVal sEntryID As String,
                                              SortNewestFirst As Boolean,
                                              Optional ByRef sError As String = Nothing) As GetListResult

        ' There is no Try block, so exceptions from building or sending the request reach the
        ' caller rather than sError.
        Dim request As New GetListRequest With {
            .aid = ApiCredentials.gApiAid,
            .sid = ApiCredentials.gApiSid,
            .tzid = TimeZoneInfo.Local.Id,
            .EntryID = sEntryID,
            .SortNewestFirst = SortNewestFirst
        }

        Dim apiAction As New GetList(ApiHttpClient.gApiHttpClient)
        If apiAction.DoAction(request) <> OaApiClientActionResult.Success Then
            sError = "Unable to Load the Contact ContactDocLinks." &
                      Environment.NewLine &
                      Environment.NewLine &
                      apiAction.HttpError.Message
            Return Nothing
        End If

        Dim resultObject As GetListResult = apiAction.ResultObject
        ' A missing list is replaced by an empty one, so callers can loop over ContactDocLinks
        ' without a null check. A Nothing result is returned as it is.
        If resultObject IsNot Nothing AndAlso resultObject.ContactDocLinks Is Nothing Then
            resultObject.ContactDocLinks = New List(Of ContactDocLinkItem)
        End If
        Return resultObject
    End Function

    Public Shared Function ItemFromRecordID(ByVal contact As GetListResult,
                                            ByVal sRecordID As String) As ContactDocLinkItem
        ' A Nothing result, Nothing list or empty list skips the loop. Otherwise the first link
        ' whose RecordID matches ignoring case is returned, so "ab12" finds "AB12".
        If contact?.ContactDocLinks?.Count > 0 Then
            For Each item As ContactDocLinkItem In contact.ContactDocLinks
                If item.RecordID.Equals(sRecordID, StringComparison.OrdinalIgnoreCase) Then
                    Return item
                End If
            Next
        End If
        Return Nothing
    End Function

End Class
End Namespace
