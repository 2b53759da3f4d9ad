' Wraps the Field Panel API calls that list panels and fetch one panel for editing, and provides
' lookup and copy helpers over the lists those calls return. Both API methods build a request from
' the shared ApiCredentials values and the local time-zone ID, then send it through the shared
' HTTP client. On failure they return Nothing and set sError. The lookup helpers return the first
' item whose ID matches by a case-sensitive ordinal comparison, or Nothing.
Namespace QUAVABEX
Public NotInheritable Class ApiFieldPanel

  Public Shared Function GetPanelList(Optional ByRef sError As String = Nothing) As DorvaZa.FieldPanel.GetListResult

    Dim oReq As New DorvaZa.FieldPanel.GetListRequest
    oReq.aid = ApiCredentials.gApiAid
    oReq.sid = ApiCredentials.gApiSid
    oReq.tzid = System.TimeZoneInfo.Local.Id

    Dim api As OaApiClient.FieldPanel.GetList = New OaApiClient.FieldPanel.GetList(ApiHttpClient.gApiHttpClient)
    Dim iRet As Integer = api.DoAction(oReq)

    If iRet <> 0 Then
      sError = "Unable to load the Field Panel list." &
               System.Environment.NewLine & System.Environment.NewLine &
               api.HttpError.Message
      Return Nothing
    End If

    ' Only a non-zero DoAction return is treated as failure here, and the result object the client
    ' holds is passed back as is for the caller to inspect.
    Return api.ResultObject

  End Function

  Public Shared Function ItemFromPanelID(ByVal items As List(Of DorvaZa.FieldPanel.PanelListItem),
                                         ByVal sPanelID As String) As DorvaZa.FieldPanel.PanelListItem
    If items Is Nothing Then Return Nothing
    If items.Count = 0 Then Return Nothing
    For Each item As DorvaZa.FieldPanel.PanelListItem In items
      ' String.Equals here is ordinal and case-sensitive, unlike the case-insensitive website
      ' lookup, and a Nothing sPanelID matches no item.
      If item.PanelID.Equals(sPanelID) Then Return item
    Next
    Return Nothing
  End Function

  Public Shared Function EditGetPanel(ByVal sPanelID As String, Optional ByRef sError As String = Nothing) As DorvaZa.FieldPanel.EditGetResult

    Dim oReq As New DorvaZa.FieldPanel.EditGetRequest
    oReq.aid = ApiCredentials.gApiAid
    oReq.sid = ApiCredentials.gApiSid
    oReq.tzid = System.TimeZoneInfo.Local.Id

    oReq.PanelID = sPanelID

    Dim api As OaApiClient.FieldPanel.EditGet = New OaApiClient.FieldPanel.EditGet(ApiHttpClient.gApiHttpClient)
    Dim iRet As Integer = api.DoAction(oReq)

    If iRet <> 0 Then
      sError = "Unable to Edit the Field Panel." &
               System.Environment.NewLine & System.Environment.NewLine &
               api.HttpError.Message
      Return Nothing
    End If

    Return api.ResultObject

  End Function

  ''' <summary>
  ''' Builds new items that carry only FieldID and FieldName, so edits to the copy leave the
  ''' original items untouched. A Nothing or empty input gives an empty list, never Nothing.
  ''' </summary>
  Public Shared Function CopyLinkedFields(ByVal items As List(Of DorvaZa.FieldPanel.LinkedFieldItem)) As List(Of DorvaZa.FieldPanel.LinkedFieldItem)
    Dim itemsNew As New List(Of DorvaZa.FieldPanel.LinkedFieldItem)
    If items Is Nothing Then Return itemsNew
    If items.Count = 0 Then Return itemsNew
    For Each item As DorvaZa.FieldPanel.LinkedFieldItem In items
      itemsNew.Add(New DorvaZa.FieldPanel.LinkedFieldItem With {.FieldID = item.FieldID, .FieldName = item.FieldName})
    Next
    Return itemsNew
  End Function

  Public Shared Function LinkedFieldItemFromFieldID(ByVal items As List(Of DorvaZa.FieldPanel.LinkedFieldItem),
                                               ByVal sFieldID As String) As DorvaZa.FieldPanel.LinkedFieldItem
    If items Is Nothing Then Return Nothing
    If items.Count = 0 Then Return Nothing
    For Each item As DorvaZa.FieldPanel.LinkedFieldItem In items
      If item.FieldID.Equals(sFieldID) Then Return item
    Next
    Return Nothing
  End Function

  ''' <summary>
  ''' Uses the same first-match, case-sensitive search as the other lookups, applied to user items.
  ''' </summary>
  Public Shared Function UserItemFromUserID(ByVal items As List(Of DorvaZa.Fields.UserItem),
                                            ByVal sUserID As String) As DorvaZa.Fields.UserItem
    If items Is Nothing Then Return Nothing
    If items.Count = 0 Then Return Nothing
    For Each item As DorvaZa.Fields.UserItem In items
      If item.UserID.Equals(sUserID) Then Return item
    Next
    Return Nothing
  End Function

End Class
End Namespace
