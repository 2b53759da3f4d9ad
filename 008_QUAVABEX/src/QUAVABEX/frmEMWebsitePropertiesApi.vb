Imports DorvaZa

Namespace QUAVABEX
''' <summary>
''' Properties of one website: its owner, whether it is hidden and the user rights. Only what
''' changed is saved, and IsSaved tells the console to reload.
''' </summary>
Public Class frmEMWebsitePropertiesApi

    Property ErrorDescription As String
    Property IsSaved As Boolean

    Private mItem As EWebsite.PropEditGetResult
    Private msOwnerUid As String

    ''' <summary>
    ''' Returns 0 when the properties are loaded; any other value means failure, with the reason
    ''' in ErrorDescription.
    ''' </summary>
    Public Function SetupForm(sWebsiteID As String) As Integer
        Dim iReturn As Integer
        Try
            Icon = My.Resources.ico101
            IsSaved = False
            ErrorDescription = ""
            mItem = Nothing

            If AccGuidHelper.IsValidGuidAndNotNullGuid(sWebsiteID, "B") = False Then
                iReturn = -812
                ErrorDescription = "Invalid WebsiteID"
            End If

            If iReturn = 0 Then iReturn = GetItem(sWebsiteID)
            If iReturn = 0 Then ShowItem()

        Catch ex As Exception
            iReturn = -135
            ErrorDescription = "Unable to setup the form: " & ex.ToString
        End Try
        Return iReturn
    End Function

    Private Function GetItem(sWebsiteID As String) As Integer
        Dim iReturn As Integer

        Dim oRequest As New EWebsite.PropEditGetRequest
        oRequest.aid = ApiCredentials.gApiAid
        oRequest.sid = ApiCredentials.gApiSid
        oRequest.tzid = TimeZoneInfo.Local.Id
        oRequest.WebsiteID = sWebsiteID

        Dim oClient As New OaApiClient.EWebsite.PropEditGet(ApiHttpClient.gApiHttpClient)
        If oClient.DoAction(oRequest) <> 0 Then
            iReturn = -101
            ErrorDescription = oClient.HttpError.Message
        ElseIf oClient.ResultObject Is Nothing Then
            iReturn = -101
            ErrorDescription = "Unable to load the website properties. The result is null."
        ElseIf oClient.ResultObject.PermissionDenied = True Then
            iReturn = -102
            ErrorDescription = "Permission denied"
        Else
            mItem = oClient.ResultObject
        End If

        Return iReturn
    End Function

    Private Sub ShowItem()
        With mItem
            lblNameValue.Text = .Name
            lblDescription.Visible = False
            lblDescriptionValue.Visible = False
            msOwnerUid = .OwnerUid
            lblOwnerValue.Text = .OwnerName
            btnOwner.Enabled = .CanEditOwner
            lblCreatedValue.Text = .CreateUTCDate.ToLocalTime().ToString("g") & "  " & .CreateName
            lblEditedValue.Text = .EditUTCDate.ToLocalTime().ToString("g") & "  " & .EditName
            chkHidden.Checked = .IsHidden
        End With
        LoadRights()
    End Sub

    ''' <summary>
    ''' The first row holds the rights of all users; one row follows for each user. Users with no
    ''' rights item of their own show all boxes clear.
    ''' </summary>
    Private Sub LoadRights()
        dgvRights.Rows.Clear()
        dgvRights.ReadOnly = Not mItem.CanSetRights
        AddRightsRow("(All Users)", "", mItem.AllUserRights)
        If mItem.Users IsNot Nothing Then
            For Each oUser As UserName.UserNameItem In mItem.Users
                Dim sUserID As String = oUser.UserID
                Dim oRights As EWebsite.RightsItem = Nothing
                If mItem.UserRights IsNot Nothing Then oRights = mItem.UserRights.Find(Function(p) p.UserID = sUserID)
                AddRightsRow(ApiUserNameItem.FormatName(oUser), sUserID, oRights)
            Next
        End If
    End Sub

    Private Sub AddRightsRow(sName As String, sUserID As String, oRights As EWebsite.RightsItem)
        If oRights Is Nothing Then oRights = New EWebsite.RightsItem
        Dim i As Integer = dgvRights.Rows.Add(sName, oRights.CanView, oRights.CanEdit, oRights.CanDelete, oRights.CanSetRights, oRights.CanSend)
        dgvRights.Rows(i).Tag = sUserID
    End Sub

    Private Function ReadRights(oRow As DataGridViewRow) As EWebsite.RightsItem
        Dim oRights As New EWebsite.RightsItem
        oRights.UserID = CStr(oRow.Tag)
        oRights.CanView = CBool(oRow.Cells(colView.Index).Value)
        oRights.CanEdit = CBool(oRow.Cells(colEdit.Index).Value)
        oRights.CanDelete = CBool(oRow.Cells(colDelete.Index).Value)
        oRights.CanSetRights = CBool(oRow.Cells(colSetRights.Index).Value)
        oRights.CanSend = CBool(oRow.Cells(colSend.Index).Value)
        ' Contact folder rights have no column here; they are kept as loaded.
        Dim oLoaded As EWebsite.RightsItem = Nothing
        If oRow.Index = 0 Then
            oLoaded = mItem.AllUserRights
        ElseIf mItem.UserRights IsNot Nothing Then
            oLoaded = mItem.UserRights.Find(Function(p) p.UserID = oRights.UserID)
        End If
        If oLoaded IsNot Nothing Then oRights.CanEditContactFolders = oLoaded.CanEditContactFolders
        Return oRights
    End Function

    Private Function mySave() As Integer
        Dim iReturn As Integer
        Try
            dgvRights.EndEdit()

            Dim oRequest As New EWebsite.PropEditSaveRequest
            oRequest.aid = ApiCredentials.gApiAid
            oRequest.sid = ApiCredentials.gApiSid
            oRequest.tzid = TimeZoneInfo.Local.Id
            oRequest.WebsiteID = mItem.WebsiteID

            oRequest.SaveHidden = (chkHidden.Checked <> mItem.IsHidden)
            oRequest.IsHidden = chkHidden.Checked
            oRequest.SaveOwner = mItem.CanEditOwner AndAlso msOwnerUid <> mItem.OwnerUid
            oRequest.OwnerUid = msOwnerUid
            oRequest.SaveRights = mItem.CanSetRights
            If oRequest.SaveRights Then
                oRequest.UserRights = New List(Of EWebsite.RightsItem)
                For Each oRow As DataGridViewRow In dgvRights.Rows
                    Dim oRights As EWebsite.RightsItem = ReadRights(oRow)
                    If oRow.Index = 0 Then
                        oRights.UserID = ""
                        oRequest.AllUserRights = oRights
                    ElseIf oRights.CanView OrElse oRights.CanEdit OrElse oRights.CanDelete OrElse oRights.CanSetRights OrElse oRights.CanSend OrElse oRights.CanEditContactFolders Then
                        oRequest.UserRights.Add(oRights)
                    End If
                Next
            End If

            ' Nothing to save leaves IsSaved False, so the console does not reload.
            If oRequest.SaveHidden OrElse oRequest.SaveOwner OrElse oRequest.SaveRights Then
                Dim oClient As New OaApiClient.EWebsite.PropEditSave(ApiHttpClient.gApiHttpClient)
                If oClient.DoAction(oRequest) <> 0 Then
                    iReturn = -101
                    ErrorDescription = oClient.HttpError.Message
                ElseIf oClient.ResultObject Is Nothing Then
                    iReturn = -101
                    ErrorDescription = "Unable to save. The result is null."
                ElseIf oClient.ResultObject.PermissionDenied = True Then
                    iReturn = -102
                    ErrorDescription = "Permission denied"
                Else
                    IsSaved = oClient.ResultObject.IsSaved
                End If
            End If
        Catch ex As Exception
            iReturn = -136
            ErrorDescription = "Unable to save: " & ex.ToString
        End Try
        Return iReturn
    End Function

    Private Sub btnOwner_Click(sender As Object, e As EventArgs) Handles btnOwner.Click
        Try
            Using frm As New frmEMEditOwnerApi
                If frm.SetupForm(msOwnerUid, mItem.Users, True) <> 0 Then
                    MAIN1.oaMsgBox(Me, frm.ErrorDescription, "")
                Else
                    frm.ShowDialog(Me)
                    If frm.Saved Then
                        msOwnerUid = frm.SavedOwnerUid
                        lblOwnerValue.Text = frm.SavedOwnerUserName
                    End If
                End If
            End Using
        Catch ex As Exception
            MAIN1.oaMsgBox(Me, ex.ToString, "")
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        IsSaved = False
        Close()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If mySave() <> 0 Then
            MAIN1.oaMsgBox(Me, ErrorDescription, "")
        Else
            Close()
        End If
    End Sub

End Class
End Namespace
