' Loads a contact entry's notations in the requested order and finds one by record id inside that
' loaded result. As with the other list calls, only HTTP failures become sError text, and
' exceptions are left to the caller.
Option Strict On

Imports OaApiClient.ContactNotation
Imports DorvaZa
Imports DorvaZa.ContactNotation

Namespace QUAVABEX
Public NotInheritable Class ApiContactNotation

    Public Shared Function GetContactNotations(ByVal sEntryID As String,
                                               SortNewestFirst As Boolean,
                                               Optional ByRef sError As String = Nothing) As GetListResult

        ' SortNewestFirst is passed through, so any ordering of the returned list comes from the
        ' server, not from this code.
        Dim request As New GetListRequest With {
            .aid = ApiCredentials.gApiAid,
            .sid = ApiCredentials.gApiSid,
            .tzid = TimeZoneInfo.Local.Id,
            .EntryID = sEntryID,
            .SortNewestFirst = SortNewestFirst
        }

        Dim apiAction As New GetList(ApiHttpClient.gApiHttpClient)
        If apiAction.DoAction(request) <> OaApiClientActionResult.Success Then
            sError = "Unable to Load the Contact ContactNotations." &
                      Environment.NewLine &
                      Environment.NewLine &
                      apiAction.HttpError.Message
            Return Nothing
        End If

        Dim resultObject As GetListResult = apiAction.ResultObject
        ' Fills in an empty ContactNotations list when the server sends none, so later loops and
        ' counts do not need a null check.
        If resultObject IsNot Nothing AndAlso resultObject.ContactNotations Is Nothing Then
            resultObject.ContactNotations = New List(Of ContactNotationItem)
        End If
        Return resultObject
    End Function

    Public Shared Function ItemFromRecordID(ByVal contact As GetListResult,
                                            ByVal sRecordID As String) As ContactNotationItem
        ' Returns the first notation whose RecordID equals sRecordID under an ordinal,
        ' case-insensitive comparison. A missing result, missing list or empty list all give
        ' Nothing.
        If contact?.ContactNotations?.Count > 0 Then
            For Each item As ContactNotationItem In contact.ContactNotations
                If item.RecordID.Equals(sRecordID, StringComparison.OrdinalIgnoreCase) Then
                    Return item
                End If
            Next
        End If

        Return Nothing
    End Function

End Class
End Namespace
