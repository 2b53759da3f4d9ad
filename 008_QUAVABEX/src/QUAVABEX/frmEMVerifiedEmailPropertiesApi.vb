Imports DorvaZa

Namespace QUAVABEX
''' <summary>
''' Properties of one verified email: frmEMPropertiesApiBase shows them and saves what changed.
''' </summary>
Public Class frmEMVerifiedEmailPropertiesApi

    ''' <summary>
    ''' LoadItem fills this field through CallApi. SaveItem reads its VerifiedEmailID, so SaveItem
    ''' depends on a successful LoadItem.
    ''' </summary>
    Private mItem As EVerifiedEmail.PropEditGetResult

    Protected Overrides ReadOnly Property IDName As String
        Get
            Return "VerifiedEmailID"
        End Get
    End Property

    Protected Overrides Function LoadItem(sID As String, oData As PropertiesData) As Integer
        Dim oRequest As New EVerifiedEmail.PropEditGetRequest
        oRequest.VerifiedEmailID = sID
        ' CallApi is relied on to fill mItem. The fields below are read only when it returns 0.
        Dim iReturn As Integer = CallApi(New OaApiClient.EVerifiedEmail.PropEditGet(ApiHttpClient.gApiHttpClient), oRequest, mItem)
        If iReturn = 0 Then
            FillData(mItem, oData)
            ' The name line is built as the EmailName, a space, and then the address in angle
            ' brackets.
            oData.Name = mItem.EmailName & " <" & mItem.EmailAddress & ">"
            ' The description slot is relabelled to show the name of the assigned user instead.
            oData.DescriptionLabel = "Assigned to"
            oData.Description = mItem.AssignedToName
        End If
        Return iReturn
    End Function

    Protected Overrides Function SaveItem(bSaveHidden As Boolean, bIsHidden As Boolean,
                                          bSaveOwner As Boolean, sOwnerUid As String,
                                          bSaveRights As Boolean, oAllUserRights As RightsRow, oUserRights As List(Of RightsRow),
                                          ByRef bSaved As Boolean) As Integer
        Dim oRequest As New EVerifiedEmail.PropEditSaveRequest
        ' The ID comes from the loaded item rather than from a parameter.
        oRequest.VerifiedEmailID = mItem.VerifiedEmailID
        ' Each Save flag is sent beside its value, and the values go out even when their flag is
        ' False.
        oRequest.SaveHidden = bSaveHidden
        oRequest.IsHidden = bIsHidden
        oRequest.SaveOwner = bSaveOwner
        oRequest.OwnerUid = sOwnerUid
        oRequest.SaveRights = bSaveRights
        oRequest.AllUserRights = ConvertRights(Of EVerifiedEmail.RightsItem)(oAllUserRights)
        oRequest.UserRights = ConvertRights(Of List(Of EVerifiedEmail.RightsItem))(oUserRights)

        Dim oResult As EVerifiedEmail.PropEditSaveResult = Nothing
        Dim iReturn As Integer = CallApi(New OaApiClient.EVerifiedEmail.PropEditSave(ApiHttpClient.gApiHttpClient), oRequest, oResult)
        ' bSaved is set only when the call succeeded; otherwise it keeps the caller's value.
        If iReturn = 0 Then bSaved = oResult.IsSaved
        Return iReturn
    End Function

End Class
End Namespace
