' Fetches one owner's calendar categories from the remote API and turns each returned item into a
' CalCatItem for the forms. The request carries the shared API credentials and the local time zone
' id. A nonzero DoAction result becomes an exception carrying the HTTP error message, so callers
' must catch it.
Imports QUAVABEX.FormModels

Namespace QUAVABEX
Public Class CalCatHelper
    Public Function GetCatList(sOwnerUid As String, ActiveOnly As Boolean) As List(Of CalCatItem)
        Dim uRequest As New DorvaZa.CalView.CatListRequest

        uRequest.aid = ApiCredentials.gApiAid
        uRequest.sid = ApiCredentials.gApiSid
        uRequest.tzid = TimeZoneInfo.Local.Id

        uRequest.OwnerUid = sOwnerUid
        uRequest.ActiveOnly = ActiveOnly

        Dim oClient As New OaApiClient.CalView.CatList(ApiHttpClient.gApiHttpClient)
        Dim iRet As Integer

        iRet = oClient.DoAction(uRequest)
        If iRet <> 0 Then
            Throw New Exception(oClient.HttpError.Message)
        End If

        Dim uResult As DorvaZa.CalView.CatListResult = oClient.ResultObject
        Dim mList As New List(Of CalCatItem)

        ' A missing result, a missing list or an empty list all make this test false, so the
        ' method returns an empty list rather than Nothing.
        If uResult?.CatList?.Count > 0 Then
            For Each uCat As DorvaZa.CalView.CatItem In uResult.CatList
                mList.Add(New CalCatItem With {
                    .CalCatID = uCat.CatID,
                    .CatName = uCat.Name,
                    .IsInactive = uCat.IsInactive,
                    .IsColored = uCat.IsColored,
                    .ColorBack = uCat.ColorBack,
                    .ColorFore = uCat.ColorFore
                })
            Next
        End If

        Return mList

    End Function
End Class
End Namespace
