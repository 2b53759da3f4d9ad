' Asks the server to undelete the category sCatID, optionally with its subcategories. It returns
' the server result, or Nothing with an error in sError.
Option Strict On

Imports OaApiClient.Cat
Imports DorvaZa
Imports DorvaZa.Cat

Namespace QUAVABEX
Public NotInheritable Class ApiCatUndelete

    Public Shared Function Undelete(ByVal sCatID As String,
                                    ByVal bIncludeSubCats As Boolean,
                                    Optional ByRef sError As String = Nothing) As UndeleteResult
        Try
            ' IncludeSubCats is passed straight through from the caller; this code makes no
            ' decision about subcategories itself.
            Dim request As New UndeleteRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = TimeZoneInfo.Local.Id,
                .CatID = sCatID,
                .IncludeSubCats = bIncludeSubCats
            }

            Dim apiAction As New OaApiClient.Cat.Undelete(ApiHttpClient.gApiHttpClient)
            ' Failure leaves only the HTTP message in sError, and a successful result is returned
            ' without a permission check.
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
