' Asks the lists API for deleted items, sending iDaysBack as DaysBack, and returns its result
' object. Failure returns Nothing, with sError holding either the client's HTTP error message or,
' if anything throws, the exception's full ToString text.
Namespace QUAVABEX
Public NotInheritable Class ApiListsDeletedItems

  Public Shared Function DeletedItems(ByVal iDaysBack As Integer, Optional ByRef sError As String = Nothing) As DorvaZa.Lists.DeletedItemsResult
    Try
      Dim oReq As New DorvaZa.Lists.DeletedItemsRequest
      oReq.aid = ApiCredentials.gApiAid
      oReq.sid = ApiCredentials.gApiSid
      oReq.tzid = System.TimeZoneInfo.Local.Id

      oReq.DaysBack = iDaysBack

      Dim api As OaApiClient.Lists.DeletedItems =
        New OaApiClient.Lists.DeletedItems(ApiHttpClient.gApiHttpClient)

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
