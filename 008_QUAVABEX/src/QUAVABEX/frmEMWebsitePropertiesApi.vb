Imports DorvaZa

Namespace QUAVABEX
''' <summary>
''' Properties of one marketing website: frmEMPropertiesApiBase shows them and saves what changed.
''' </summary>
Public Class frmEMWebsitePropertiesApi

    ''' <summary>
    ''' LoadItem fills this field through CallApi. SaveItem reads its WebsiteID and its loaded
    ''' contact-folder rights.
    ''' </summary>
    Private mItem As EWebsite.PropEditGetResult

    Protected Overrides ReadOnly Property IDName As String
        Get
            Return "WebsiteID"
        End Get
    End Property

    Protected Overrides Function LoadItem(sID As String, oData As PropertiesData) As Integer
        Dim oRequest As New EWebsite.PropEditGetRequest
        oRequest.WebsiteID = sID
        Dim iReturn As Integer = CallApi(New OaApiClient.EWebsite.PropEditGet(ApiHttpClient.gApiHttpClient), oRequest, mItem)
        If iReturn = 0 Then
            ' Name and Description are left exactly as FillData sets them.
            FillData(mItem, oData)
        End If
        Return iReturn
    End Function

    Protected Overrides Function SaveItem(bSaveHidden As Boolean, bIsHidden As Boolean,
                                          bSaveOwner As Boolean, sOwnerUid As String,
                                          bSaveRights As Boolean, oAllUserRights As RightsRow, oUserRights As List(Of RightsRow),
                                          ByRef bSaved As Boolean) As Integer
        Dim oRequest As New EWebsite.PropEditSaveRequest
        oRequest.WebsiteID = mItem.WebsiteID
        oRequest.SaveHidden = bSaveHidden
        oRequest.IsHidden = bIsHidden
        oRequest.SaveOwner = bSaveOwner
        oRequest.OwnerUid = sOwnerUid
        oRequest.SaveRights = bSaveRights
        oRequest.AllUserRights = ConvertRights(Of EWebsite.RightsItem)(oAllUserRights)
        oRequest.UserRights = ConvertRights(Of List(Of EWebsite.RightsItem))(oUserRights)
        ' Contact folder rights have no column here; they are kept as loaded.
        If oRequest.AllUserRights IsNot Nothing AndAlso mItem.AllUserRights IsNot Nothing Then
            ' The all-users contact-folder flag is overwritten with the loaded value, whatever
            ' ConvertRights produced for it.
            oRequest.AllUserRights.CanEditContactFolders = mItem.AllUserRights.CanEditContactFolders
        End If
        If oRequest.UserRights IsNot Nothing AndAlso mItem.UserRights IsNot Nothing Then
            ' Each loaded user row is handled in turn. A matching request row gets the loaded
            ' flag. With no match, a new row with only UserID and the right is added, but only
            ' when the loaded flag was True. For example, if U1 was loaded as True and is missing,
            ' U1 is added; if U2 was loaded as False and is missing, nothing is added.
            For Each oLoaded As EWebsite.RightsItem In mItem.UserRights
                Dim sUserID As String = oLoaded.UserID
                ' Find returns the first request row whose UserID equals the loaded one.
                Dim oRights As EWebsite.RightsItem = oRequest.UserRights.Find(Function(p) p.UserID = sUserID)
                If oRights IsNot Nothing Then
                    oRights.CanEditContactFolders = oLoaded.CanEditContactFolders
                ElseIf oLoaded.CanEditContactFolders Then
                    oRequest.UserRights.Add(New EWebsite.RightsItem With {.UserID = sUserID, .CanEditContactFolders = True})
                End If
            Next
        End If

        Dim oResult As EWebsite.PropEditSaveResult = Nothing
        Dim iReturn As Integer = CallApi(New OaApiClient.EWebsite.PropEditSave(ApiHttpClient.gApiHttpClient), oRequest, oResult)
        ' bSaved is set only when the call succeeded; otherwise it keeps the caller's value.
        If iReturn = 0 Then bSaved = oResult.IsSaved
        Return iReturn
    End Function

End Class
End Namespace
