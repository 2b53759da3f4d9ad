Imports DorvaZa
Imports Newtonsoft.Json

Namespace QUAVABEX
''' <summary>
''' What the properties forms of campaigns, campaign groups, websites and verified emails share:
''' the item's name, owner, dates, whether it is hidden and its user rights. Each of them loads
''' and saves its own controller's types in LoadItem and SaveItem. Only what changed is saved,
''' and IsSaved tells the console to reload.
''' </summary>
Public Class frmEMPropertiesApiBase

    Property ErrorDescription As String
    Property IsSaved As Boolean

    ''' <summary>
    ''' One row of the rights grid, in the shape every controller's RightsItem shares. Empty
    ''' UserID is the row of all users.
    ''' </summary>
    Protected Class RightsRow
        Public UserID As String
        Public CanView As Boolean
        Public CanEdit As Boolean
        Public CanDelete As Boolean
        Public CanSetRights As Boolean
        Public CanSend As Boolean
    End Class

    ''' <summary>
    ''' What LoadItem hands to the form.
    ''' </summary>
    Protected Class PropertiesData
        Public Name As String
        Public Description As String
        Public DescriptionLabel As String = "Description"
        Public OwnerUid As String
        Public OwnerName As String
        Public CanEditOwner As Boolean
        Public CreateUTCDate As DateTime
        Public CreateName As String
        Public EditUTCDate As DateTime
        Public EditName As String
        Public IsHidden As Boolean
        Public CanSetRights As Boolean
        Public HasSendRight As Boolean = True
        Public Users As List(Of UserName.UserNameItem)
        Public AllUserRights As RightsRow
        Public UserRights As List(Of RightsRow)
    End Class

    Private mData As PropertiesData
    Private msOwnerUid As String

    ''' <summary>
    ''' Name of the ID in messages, such as "CampaignID".
    ''' </summary>
    Protected Overridable ReadOnly Property IDName As String
        Get
            Return "ID"
        End Get
    End Property

    ''' <summary>
    ''' Loads the item's properties. Returns 0 with oData filled, or an error code with
    ''' ErrorDescription set.
    ''' </summary>
    Protected Overridable Function LoadItem(sID As String, oData As PropertiesData) As Integer
        ErrorDescription = "No properties to load."
        Return -135
    End Function

    ''' <summary>
    ''' Saves what the Save flags name. Returns 0 with bSaved from the server, or an error code with
    ''' ErrorDescription set.
    ''' </summary>
    Protected Overridable Function SaveItem(bSaveHidden As Boolean, bIsHidden As Boolean,
                                            bSaveOwner As Boolean, sOwnerUid As String,
                                            bSaveRights As Boolean, oAllUserRights As RightsRow, oUserRights As List(Of RightsRow),
                                            ByRef bSaved As Boolean) As Integer
        ErrorDescription = "Nothing to save."
        Return -136
    End Function

    ''' <summary>
    ''' Returns 0 when the properties are loaded; any other value means failure, with the reason
    ''' in ErrorDescription.
    ''' </summary>
    Public Function SetupForm(sID As String) As Integer
        Dim iReturn As Integer
        Try
            Icon = My.Resources.ico101
            IsSaved = False
            ErrorDescription = ""
            mData = Nothing

            If AccGuidHelper.IsValidGuidAndNotNullGuid(sID, "B") = False Then
                iReturn = -812
                ErrorDescription = "Invalid " & IDName
            End If

            If iReturn = 0 Then
                Dim oData As New PropertiesData
                iReturn = LoadItem(sID, oData)
                If iReturn = 0 Then
                    mData = oData
                    ShowItem()
                End If
            End If

        Catch ex As Exception
            iReturn = -135
            ErrorDescription = "Unable to setup the form: " & ex.ToString
        End Try
        Return iReturn
    End Function

    ''' <summary>
    ''' Calls one action and checks its answer the way every load and save here does. Returns 0
    ''' with oResult set, -101 for a failed call or empty answer, -102 for permission denied.
    ''' </summary>
    Protected Function CallApi(Of TReq As {New, ApiRequest}, TRes As {PermissionDeniedBase, New})(oClient As OaApiClient.GenericBase(Of TReq, TRes), oRequest As TReq, ByRef oResult As TRes) As Integer
        oRequest.aid = ApiCredentials.gApiAid
        oRequest.sid = ApiCredentials.gApiSid
        oRequest.tzid = TimeZoneInfo.Local.Id
        oResult = Nothing
        If oClient.DoAction(oRequest) <> 0 Then
            ErrorDescription = oClient.HttpError.Message
            Return -101
        ElseIf oClient.ResultObject Is Nothing Then
            ErrorDescription = "The result is null."
            Return -101
        ElseIf oClient.ResultObject.PermissionDenied = True Then
            ErrorDescription = "Permission denied"
            Return -102
        End If
        oResult = oClient.ResultObject
        Return 0
    End Function

    ''' <summary>
    ''' Fills oData from a PropEditGetResult by the member names they share (name, description,
    ''' owner, dates, hidden, users and rights).
    ''' </summary>
    Protected Shared Sub FillData(oResult As Object, oData As PropertiesData)
        JsonConvert.PopulateObject(JsonConvert.SerializeObject(oResult), oData)
    End Sub

    ''' <summary>
    ''' Copies a controller's RightsItem (or list of them) into the shared shape and back, by
    ''' their common member names.
    ''' </summary>
    Protected Shared Function ConvertRights(Of T)(oValue As Object) As T
        If oValue Is Nothing Then Return Nothing
        Return JsonConvert.DeserializeObject(Of T)(JsonConvert.SerializeObject(oValue))
    End Function

    Private Sub ShowItem()
        With mData
            lblNameValue.Text = .Name
            lblDescription.Text = .DescriptionLabel
            lblDescriptionValue.Text = .Description
            lblDescription.Visible = (.Description IsNot Nothing)
            lblDescriptionValue.Visible = (.Description IsNot Nothing)
            msOwnerUid = .OwnerUid
            lblOwnerValue.Text = .OwnerName
            btnOwner.Enabled = .CanEditOwner
            lblCreatedValue.Text = .CreateUTCDate.ToLocalTime().ToString("g") & "  " & .CreateName
            lblEditedValue.Text = .EditUTCDate.ToLocalTime().ToString("g") & "  " & .EditName
            chkHidden.Checked = .IsHidden
            colSend.Visible = .HasSendRight
        End With
        LoadRights()
    End Sub

    ''' <summary>
    ''' The first row holds the rights of all users; one row follows for each user. Users with no
    ''' rights item of their own show all boxes clear.
    ''' </summary>
    Private Sub LoadRights()
        dgvRights.Rows.Clear()
        dgvRights.ReadOnly = Not mData.CanSetRights
        AddRightsRow("(All Users)", "", mData.AllUserRights)
        If mData.Users IsNot Nothing Then
            For Each oUser As UserName.UserNameItem In mData.Users
                Dim sUserID As String = oUser.UserID
                Dim oRights As RightsRow = Nothing
                If mData.UserRights IsNot Nothing Then oRights = mData.UserRights.Find(Function(p) p.UserID = sUserID)
                AddRightsRow(ApiUserNameItem.FormatName(oUser), sUserID, oRights)
            Next
        End If
    End Sub

    Private Sub AddRightsRow(sName As String, sUserID As String, oRights As RightsRow)
        If oRights Is Nothing Then oRights = New RightsRow
        Dim i As Integer = dgvRights.Rows.Add(sName, oRights.CanView, oRights.CanEdit, oRights.CanDelete, oRights.CanSetRights, oRights.CanSend)
        dgvRights.Rows(i).Tag = sUserID
    End Sub

    Private Function ReadRights(oRow As DataGridViewRow) As RightsRow
        Dim oRights As New RightsRow
        oRights.UserID = CStr(oRow.Tag)
        oRights.CanView = CBool(oRow.Cells(colView.Index).Value)
        oRights.CanEdit = CBool(oRow.Cells(colEdit.Index).Value)
        oRights.CanDelete = CBool(oRow.Cells(colDelete.Index).Value)
        oRights.CanSetRights = CBool(oRow.Cells(colSetRights.Index).Value)
        oRights.CanSend = CBool(oRow.Cells(colSend.Index).Value) AndAlso mData.HasSendRight
        Return oRights
    End Function

    Private Function mySave() As Integer
        Dim iReturn As Integer
        Try
            dgvRights.EndEdit()

            Dim bSaveHidden As Boolean = (chkHidden.Checked <> mData.IsHidden)
            Dim bSaveOwner As Boolean = mData.CanEditOwner AndAlso msOwnerUid <> mData.OwnerUid
            Dim bSaveRights As Boolean = mData.CanSetRights
            Dim oAllUserRights As RightsRow = Nothing
            Dim oUserRights As List(Of RightsRow) = Nothing
            If bSaveRights Then
                oUserRights = New List(Of RightsRow)
                For Each oRow As DataGridViewRow In dgvRights.Rows
                    Dim oRights As RightsRow = ReadRights(oRow)
                    If oRow.Index = 0 Then
                        oAllUserRights = oRights
                    ElseIf oRights.CanView OrElse oRights.CanEdit OrElse oRights.CanDelete OrElse oRights.CanSetRights OrElse oRights.CanSend Then
                        oUserRights.Add(oRights)
                    End If
                Next
            End If

            ' Nothing to save leaves IsSaved False, so the console does not reload.
            If bSaveHidden OrElse bSaveOwner OrElse bSaveRights Then
                Dim bSaved As Boolean
                iReturn = SaveItem(bSaveHidden, chkHidden.Checked, bSaveOwner, msOwnerUid, bSaveRights, oAllUserRights, oUserRights, bSaved)
                If iReturn = 0 Then IsSaved = bSaved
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
                If frm.SetupForm(msOwnerUid, mData.Users, True) <> 0 Then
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
