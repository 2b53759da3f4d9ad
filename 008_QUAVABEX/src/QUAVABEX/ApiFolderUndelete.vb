' Sends an undelete request for one folder to the folder API, with IncludeLists taken from
' bIncludeLists, and returns the result object. On an HTTP failure sError gets the client's error
' message, and on any exception it gets the exception's full ToString text. Both cases return
' Nothing.
Namespace QUAVABEX
Public NotInheritable Class ApiFolderUndelete

  Public Shared Function Undelete(ByVal sFolderID As String, ByVal bIncludeLists As Boolean, Optional ByRef sError As String = Nothing) As DorvaZa.Folder.UndeleteResult
    Try
      Dim oReq As New DorvaZa.Folder.UndeleteRequest
      oReq.aid = ApiCredentials.gApiAid
      oReq.sid = ApiCredentials.gApiSid
      oReq.tzid = System.TimeZoneInfo.Local.Id

      oReq.FolderID = sFolderID
      oReq.IncludeLists = bIncludeLists


      Dim api As OaApiClient.Folder.Undelete =
        New OaApiClient.Folder.Undelete(ApiHttpClient.gApiHttpClient)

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
