' Loads a contact's data sheets as structured items through the API, and finds one item by field
' ID within a list already loaded. GetContactDataSheets follows the same request, DoAction and
' error-message pattern as the dashboard fetchers but sends no Bootstrap4 flag.
Namespace QUAVABEX
''' <summary>
''' Provides DataSheet details
''' </summary>
Public NotInheritable Class ApiDataSheet

    Public Shared Function GetContactDataSheets(sEntryID As String, sUserID As String, IncludeFieldNames As Boolean, Optional ByRef sError As String = Nothing) As DorvaZa.DataSheet.GetListResult
        Dim oRequest As New DorvaZa.DataSheet.GetListRequest
        oRequest.aid = ApiCredentials.gApiAid
        oRequest.sid = ApiCredentials.gApiSid
        oRequest.tzid = TimeZoneInfo.Local.Id
        oRequest.EntryID = sEntryID
        oRequest.UserID = sUserID
        oRequest.IncludeFieldNames = IncludeFieldNames
        Dim CommandObj As New OaApiClient.DataSheet.GetList(ApiHttpClient.gApiHttpClient)
        Dim iReturn = CommandObj.DoAction(oRequest)
        If iReturn <> InterfaceModels.eReturnCode.SUCCESS Then
            sError = "Unable to Load the Contact DataSheets." & Environment.NewLine & Environment.NewLine & CommandObj.HttpError.Message
            Return Nothing
        End If
        Return CommandObj.ResultObject
    End Function

    Public Shared Function ItemFromFieldID(items As List(Of DorvaZa.DataSheet.DataSheetItem), sFieldID As String) As DorvaZa.DataSheet.DataSheetItem
        ' items?.Count yields Nothing for a null list, and If treats Nothing > 0 as False, so a
        ' null or empty list returns Nothing without looping.
        If items?.Count > 0 Then
            For Each oItem In items
                ' String.Equals here is an ordinal, case-sensitive comparison, and if field IDs
                ' repeat the first matching item wins.
                If oItem.FieldID.Equals(sFieldID) Then
                    Return oItem
                End If
            Next
        End If
        Return Nothing
    End Function

End Class
End Namespace
