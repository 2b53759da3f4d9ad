' Fetches the CatCache deleted list covering iDaysBack days. It returns the server result, or
' Nothing with error text in sError.
Option Strict On

Imports OaApiClient.CatCache
Imports DorvaZa
Imports DorvaZa.CatCache

Namespace QUAVABEX
Public NotInheritable Class ApiCatCacheDeletedList

    Public Shared Function DeletedList(ByVal iDaysBack As Integer,
                                       Optional ByRef sError As String = Nothing) As DeletedListResult
        Try
            Dim request As New DeletedListRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = TimeZoneInfo.Local.Id,
                .DaysBack = iDaysBack
            }

            Dim apiAction As New OaApiClient.CatCache.DeletedList(ApiHttpClient.gApiHttpClient)
            ' On failure sError gets only the bare HTTP message. The result is returned with no
            ' permission check, and exceptions become their full text.
            If apiAction.DoAction(request) <> OaApiClientActionResult.Success Then
                sError = apiAction.HttpError.Message
                Return Nothing
            End If

            Return apiAction.ResultObject
        Catch ex As Exception
            sError = ex.ToString()
            Return Nothing
        End Try
    End Function

End Class
End Namespace
