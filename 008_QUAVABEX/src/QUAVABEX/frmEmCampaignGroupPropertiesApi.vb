Imports DorvaZa

Namespace QUAVABEX
''' <summary>
''' Properties of one campaign group: frmEMPropertiesApiBase shows them and saves what changed.
''' </summary>
Public Class frmEmCampaignGroupPropertiesApi

    ''' <summary>
    ''' mItem is filled by LoadItem and read again by SaveItem for the campaign group ID, so
    ''' SaveItem relies on LoadItem having run first on this form.
    ''' </summary>
    Private mItem As ECampaignGroup.PropEditGetResult

    Protected Overrides ReadOnly Property IDName As String
        Get
            Return "CampaignGroupID"
        End Get
    End Property

    Protected Overrides Function LoadItem(sID As String, oData As PropertiesData) As Integer
        Dim oRequest As New ECampaignGroup.PropEditGetRequest
        oRequest.CampaignGroupID = sID
        Dim iReturn As Integer = CallApi(New OaApiClient.ECampaignGroup.PropEditGet(ApiHttpClient.gApiHttpClient), oRequest, mItem)
        ' Only a return of 0 copies the loaded item into oData and clears the send right. Any
        ' other code is passed back unchanged and oData is left as it was.
        If iReturn = 0 Then
            FillData(mItem, oData)
            ' Campaign groups are not sent, so they carry no send right.
            oData.HasSendRight = False
        End If
        Return iReturn
    End Function

    Protected Overrides Function SaveItem(bSaveHidden As Boolean, bIsHidden As Boolean,
                                          bSaveOwner As Boolean, sOwnerUid As String,
                                          bSaveRights As Boolean, oAllUserRights As RightsRow, oUserRights As List(Of RightsRow),
                                          ByRef bSaved As Boolean) As Integer
        Dim oRequest As New ECampaignGroup.PropEditSaveRequest
        ' The ID comes from the item loaded earlier, not from a parameter.
        oRequest.CampaignGroupID = mItem.CampaignGroupID
        oRequest.SaveHidden = bSaveHidden
        oRequest.IsHidden = bIsHidden
        oRequest.SaveOwner = bSaveOwner
        oRequest.OwnerUid = sOwnerUid
        oRequest.SaveRights = bSaveRights
        ' ConvertRights turns the generic rows into the campaign group API's rights types: one
        ' item for all users and a list for the single users.
        oRequest.AllUserRights = ConvertRights(Of ECampaignGroup.RightsItem)(oAllUserRights)
        oRequest.UserRights = ConvertRights(Of List(Of ECampaignGroup.RightsItem))(oUserRights)

        Dim oResult As ECampaignGroup.PropEditSaveResult = Nothing
        Dim iReturn As Integer = CallApi(New OaApiClient.ECampaignGroup.PropEditSave(ApiHttpClient.gApiHttpClient), oRequest, oResult)
        ' bSaved is set only when the call returns 0; otherwise it keeps whatever value the caller
        ' passed in.
        If iReturn = 0 Then bSaved = oResult.IsSaved
        Return iReturn
    End Function

End Class
End Namespace
