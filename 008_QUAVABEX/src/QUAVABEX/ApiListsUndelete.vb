' Sends an undelete request for one list to the lists API, with IncludeSubLists taken from
' bIncludeSubLists, and returns the result object. An HTTP failure puts the client's error message
' in sError and a thrown exception puts its full ToString text there, and both cases return
' Nothing.
Namespace QUAVABEX
Public NotInheritable Class ApiListsUndelete

  Public Shared Function Undelete(ByVal sListID As String, ByVal bIncludeSubLists As Boolean, Optional ByRef sError As String = Nothing) As DorvaZa.Lists.UndeleteResult
    Try
      Dim oReq As New DorvaZa.Lists.UndeleteRequest
      oReq.aid = ApiCredentials.gApiAid
      oReq.sid = ApiCredentials.gApiSid
      oReq.tzid = System.TimeZoneInfo.Local.Id

      oReq.ListID = sListID
      oReq.IncludeSubLists = bIncludeSubLists

      Dim api As OaApiClient.Lists.Undelete =
        New OaApiClient.Lists.Undelete(ApiHttpClient.gApiHttpClient)

      Dim iRet As Integer = api.DoAction(oReq)
      If iRet <> 0 Then
        sError = api.HttpError.Message
        Return Nothing
      End If

      Return api.ResultObject

    Catch ex As Exception
      sError = ex.ToString
    End Try
    Return Nothing
  End Function

End Class
End Namespace
