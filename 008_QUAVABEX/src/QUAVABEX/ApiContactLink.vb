' Loads the links of a contact entry and finds one by record id in a result that was already
' loaded. The request has no sort option. ItemFromRecordID only searches the list that
' GetContactLinks returned.
Option Strict On

Imports OaApiClient.ContactLink
Imports DorvaZa
Imports DorvaZa.ContactLink

Namespace QUAVABEX
Public NotInheritable Class ApiContactLink

    Public Shared Function GetContactLinks(ByVal sEntryID As String,
                                           Optional ByRef sError As String = Nothing) As GetListResult

        ' Exceptions are not caught here; only a non-Success action result is reported through
        ' sError.
        Dim request As New GetListRequest With {
            .aid = ApiCredentials.gApiAid,
            .sid = ApiCredentials.gApiSid,
            .tzid = TimeZoneInfo.Local.Id,
            .EntryID = sEntryID
        }

        Dim apiAction As New GetList(ApiHttpClient.gApiHttpClient)
        If apiAction.DoAction(request) <> OaApiClientActionResult.Success Then
            sError = "Unable to Load the Contact ContactLinks." &
                      Environment.NewLine &
                      Environment.NewLine &
                      apiAction.HttpError.Message
            Return Nothing
        End If

        Dim resultObject As GetListResult = apiAction.ResultObject
        ' A Nothing list becomes an empty one, so callers can loop over ContactLinks without
        ' checking it. A Nothing result passes through unchanged.
        If resultObject IsNot Nothing AndAlso resultObject.ContactLinks Is Nothing Then
            resultObject.ContactLinks = New List(Of ContactLinkItem)
        End If
        Return resultObject
    End Function

    Public Shared Function ItemFromRecordID(ByVal contact As GetListResult,
                                            ByVal sRecordID As String) As ContactLinkItem
        ' Uses an ordinal, case-insensitive match and returns the first hit. It returns Nothing
        ' when the result or its list is missing or empty, or when no id matches.
        If contact?.ContactLinks?.Count > 0 Then
            For Each item As ContactLinkItem In contact.ContactLinks
                If item.RecordID.Equals(sRecordID, StringComparison.OrdinalIgnoreCase) Then
                    Return item
                End If
            Next
        End If
        Return Nothing
    End Function

End Class
End Namespace
