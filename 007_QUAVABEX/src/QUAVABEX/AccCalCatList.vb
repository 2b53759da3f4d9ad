' Fetches a category list for one owner from the web API using the shared credentials and HTTP
' client. It returns 0 with uCatList filled, or -101 if the request fails or throws; in that case
' uCatList keeps whatever it held before.
Option Explicit On
Imports OaApiClient.CalView
Imports DorvaZa.CalView

Namespace QUAVABEX
Module AccCalCatList

    Public Function LoadCatList(ByRef uCatList As CatListResult, sOwnerUid As String, ActiveOnly As Boolean) As Integer
        Dim lRet As Integer
        Try
            Dim req As New CatListRequest()
            req.aid = ApiCredentials.gApiAid
            req.sid = ApiCredentials.gApiSid
            req.tzid = TimeZoneInfo.Local.Id

            req.OwnerUid = sOwnerUid
            req.ActiveOnly = ActiveOnly

            Dim oaClient = New CatList(ApiHttpClient.gApiHttpClient)
            If oaClient.DoAction(req) = 0 Then
                uCatList = oaClient.ResultObject
            Else
                Throw New Exception(oaClient.HttpError.Message)
            End If
        Catch
            lRet = -101
        End Try

        Return lRet
    End Function
End Module
End Namespace
