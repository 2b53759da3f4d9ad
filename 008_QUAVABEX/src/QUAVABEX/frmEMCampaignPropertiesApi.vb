Imports DorvaZa

Namespace QUAVABEX
''' <summary>
''' Properties of one campaign: frmEMPropertiesApiBase shows them and saves what changed.
''' </summary>
Public Class frmEMCampaignPropertiesApi

    ''' <summary>
    ''' LoadItem fills mItem, and SaveItem reads CampaignID from it, so a save depends on an earlier
    ''' successful load.
    ''' </summary>
    Private mItem As ECampaign.PropEditGetResult

    Protected Overrides ReadOnly Property IDName As String
        Get
            Return "CampaignID"
        End Get
    End Property

    ''' <summary>
    ''' The request carries only the campaign ID. oData is filled from mItem only when CallApi
    ''' returns 0.
    ''' </summary>
    Protected Overrides Function LoadItem(sID As String, oData As PropertiesData) As Integer
        Dim oRequest As New ECampaign.PropEditGetRequest
        oRequest.CampaignID = sID
        Dim iReturn As Integer = CallApi(New OaApiClient.ECampaign.PropEditGet(ApiHttpClient.gApiHttpClient), oRequest, mItem)
        If iReturn = 0 Then
            FillData(mItem, oData)
        End If
        Return iReturn
    End Function

    ''' <summary>
    ''' Each Save flag tells the server whether the matching value applies. The rights are converted
    ''' into the campaign's rights item types. bSaved is written only on a return of 0; otherwise it
    ''' keeps the caller's value.
    ''' </summary>
    Protected Overrides Function SaveItem(bSaveHidden As Boolean, bIsHidden As Boolean,
                                          bSaveOwner As Boolean, sOwnerUid As String,
                                          bSaveRights As Boolean, oAllUserRights As RightsRow, oUserRights As List(Of RightsRow),
                                          ByRef bSaved As Boolean) As Integer
        Dim oRequest As New ECampaign.PropEditSaveRequest
        oRequest.CampaignID = mItem.CampaignID
        oRequest.SaveHidden = bSaveHidden
        oRequest.IsHidden = bIsHidden
        oRequest.SaveOwner = bSaveOwner
        oRequest.OwnerUid = sOwnerUid
        oRequest.SaveRights = bSaveRights
        oRequest.AllUserRights = ConvertRights(Of ECampaign.RightsItem)(oAllUserRights)
        oRequest.UserRights = ConvertRights(Of List(Of ECampaign.RightsItem))(oUserRights)

        ' oResult starts as Nothing and is read only after CallApi returns 0.
        Dim oResult As ECampaign.PropEditSaveResult = Nothing
        Dim iReturn As Integer = CallApi(New OaApiClient.ECampaign.PropEditSave(ApiHttpClient.gApiHttpClient), oRequest, oResult)
        If iReturn = 0 Then bSaved = oResult.IsSaved
        Return iReturn
    End Function

End Class
End Namespace
