' Loads the website list from the web API for a given access code and searches such lists by
' website ID. The three public getters differ only in the code they pass (0, 1 or 2) to
' GetWebsiteListAsList, which unwraps the result of GetWebsiteList. A failed call returns Nothing
' with a message in sError, and a successful one always yields a list, possibly empty.
Imports QUAVABEX.ApiCredentials
Imports DorvaZa.EWebsite

Namespace QUAVABEX
Public NotInheritable Class ApiEWebsiteList

  Public Shared Function GetWebsiteListAccessViewAsList(Optional ByRef sError As String = Nothing) As List(Of ListItem)
    Return ApiEWebsiteList.GetWebsiteListAsList(0, sError)
  End Function

  Public Shared Function GetWebsiteListAccessSendAsList(Optional ByRef sError As String = Nothing) As List(Of ListItem)
    Return ApiEWebsiteList.GetWebsiteListAsList(1, sError)
  End Function

  Public Shared Function GetWebsiteListAccessEditFolderContactsAsList(Optional ByRef sError As String = Nothing) As List(Of ListItem)
    Return ApiEWebsiteList.GetWebsiteListAsList(2, sError)
  End Function

  Private Shared Function GetWebsiteListAsList(ByVal iUserAccess As Integer, ByRef sError As String) As List(Of ListItem)
    Dim oResult As GetListResult = GetWebsiteList(iUserAccess, sError)
    If oResult Is Nothing Then
      Return Nothing
    Else
      Return oResult.Websites
    End If
  End Function

  Private Shared Function GetWebsiteList(ByVal iUserAccess As Integer, ByRef sError As String) As GetListResult

    Dim oReq As New GetListRequest
    oReq.aid = gApiAid
    oReq.sid = gApiSid
    oReq.tzid = System.TimeZoneInfo.Local.Id

    oReq.UserID = gApiUid
    oReq.UserAccess = iUserAccess

    Dim oApi As OaApiClient.EWebsite.GetList = New OaApiClient.EWebsite.GetList(ApiHttpClient.gApiHttpClient)
    ' A non-zero DoAction return means the HTTP exchange failed, and the client's HttpError
    ' message is appended after a blank line.
    If oApi.DoAction(oReq) <> 0 Then
      sError = "Unable to load the website list." & System.Environment.NewLine & System.Environment.NewLine & oApi.HttpError.Message
      Return Nothing
    End If

    If oApi.ResultObject Is Nothing Then
      sError = "Unable to load the website list." & System.Environment.NewLine & System.Environment.NewLine &
               "The result is null."
      Return Nothing
    End If

    If oApi.ResultObject.PermissionDenied Then
      sError = "Permission denied"
      Return Nothing
    End If

    ' Turning a missing list into an empty one lets callers treat Nothing as failure only, never
    ' as "no websites".
    If oApi.ResultObject.Websites Is Nothing Then
      oApi.ResultObject.Websites = New List(Of ListItem)
    End If

    Return oApi.ResultObject

  End Function

  Public Shared Function IsWebsiteIDFound(ByVal lst As List(Of ListItem), ByVal sWebsiteID As String) As Boolean
    ' The ID must pass the GUID check in "B" format before any search, so a malformed ID returns
    ' False even if an item holds the same text.
    If Not AccGuidHelper.IsValidGuidAndNotNullGuid(sWebsiteID, "B") Then Return False
    If lst Is Nothing Then Return False
    If lst.Count = 0 Then Return False
    ' Comparison is ordinal and case-insensitive, so IDs that differ only in letter case match,
    ' and Find returns the first such item.
    Dim obj As ListItem = lst.Find(Function(p) p.WebsiteID.Equals(sWebsiteID, StringComparison.OrdinalIgnoreCase))
    If obj Is Nothing Then Return False
    Return True
  End Function

  Public Shared Function FindByWebsiteID(ByVal lst As List(Of ListItem), ByVal sWebsiteID As String) As ListItem
    If Not AccGuidHelper.IsValidGuidAndNotNullGuid(sWebsiteID, "B") Then Return Nothing
    If lst Is Nothing Then Return Nothing
    If lst.Count = 0 Then Return Nothing
    Return lst.Find(Function(p) p.WebsiteID.Equals(sWebsiteID, StringComparison.OrdinalIgnoreCase))
  End Function

End Class
End Namespace
