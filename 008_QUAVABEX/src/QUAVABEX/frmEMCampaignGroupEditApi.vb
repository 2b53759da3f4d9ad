' Edits a campaign group's name, description and member campaigns through a remote API, shown in a
' dialog. SetupForm must run first: it fetches the record through GetItem into mItem, which every
' later step reads and changes. The Add and Remove buttons edit only the in-memory campaign list
' and redraw it through LoadCampaignList. Nothing reaches the server until Save, where mySave
' sends the name, the description and the full ID list in one request. Results come back as
' integer codes with ErrorDescription, while Saved and SavedCampaignGroupID tell the opener what
' happened after the dialog closes.
Imports DorvaZa

Namespace QUAVABEX
Public Class frmEMCampaignGroupEditApi

    ''' <summary>
    ''' Set whenever a method returns a non-zero code; nothing clears it, so it keeps the last
    ''' failure's text.
    ''' </summary>
    Property ErrorDescription As String
    Property Saved As Boolean
    Property SavedCampaignGroupID As String

    Private mbIsNewItem As Boolean
    ''' <summary>
    ''' Server's copy of the group, replaced on each successful GetItem; its Campaigns list is the
    ''' working set edited by Add and Remove and sent by mySave.
    ''' </summary>
    Private mItem As ECampaignGroup.EditGetResult
    ''' <summary>
    ''' Returns 0 on success, otherwise GetItem's code (-812, -101, -102) or -135 if anything
    ''' throws. It resets Saved and SavedCampaignGroupID so a reused instance does not report an
    ''' earlier save. Controls are filled only after a successful fetch, and each MaxLength takes
    ''' the server's limit so typed text cannot exceed it.
    ''' </summary>
    Public Function SetupForm(bIsNewItem As Boolean, sCampaignGroupID As String) As Integer
        Dim iReturn As Integer
        Try

            Icon = My.Resources.ico101
            Saved = False
            SavedCampaignGroupID = ""

            ' Cleared before fetching so a failed load does not leave an earlier record in place.
            mItem = Nothing
            mbIsNewItem = bIsNewItem

            iReturn = GetItem(sCampaignGroupID)
            If iReturn = 0 Then
                With mItem
                    txtName.MaxLength = .NameMax
                    txtDescription.MaxLength = .DescriptionMax
                    txtName.Text = .Name
                    txtDescription.Text = .Description
                End With
                LoadCampaignList()
            End If

        Catch ex As Exception
            iReturn = -135
            ErrorDescription = "Unable to setup the form: " & ex.ToString
        End Try
        Return iReturn
    End Function
    ''' <summary>
    ''' iReturn starts at 0, so the request is sent only when the ID check passes; for a new item
    ''' the ID is not checked and is sent as-is alongside IsNewCampaignGroup.
    ''' </summary>
    Private Function GetItem(sCampaignGroupID As String) As Integer
        Dim iReturn As Integer

        If mbIsNewItem = False AndAlso AccGuidHelper.IsValidGuidAndNotNullGuid(sCampaignGroupID, "B") = False Then
            iReturn = -812
            ErrorDescription = "Invalid CampaignGroupID"
        End If

        If iReturn = 0 Then
            Dim oEditGetRequest As New ECampaignGroup.EditGetRequest
            oEditGetRequest.aid = ApiCredentials.gApiAid
            oEditGetRequest.sid = ApiCredentials.gApiSid
            oEditGetRequest.tzid = TimeZoneInfo.Local.Id

            oEditGetRequest.CampaignGroupID = sCampaignGroupID
            oEditGetRequest.IsNewCampaignGroup = Me.mbIsNewItem

            ' A non-zero DoAction result means the HTTP call failed and HttpError holds the
            ' reason; a zero result still needs the PermissionDenied check before the result is
            ' kept.
            Dim oEditGetClient As New OaApiClient.ECampaignGroup.EditGet(ApiHttpClient.gApiHttpClient)
            Dim iCallResult As Integer = oEditGetClient.DoAction(oEditGetRequest)
            If iCallResult <> 0 Then
                iReturn = -101
                ErrorDescription = oEditGetClient.HttpError.Message
            Else
                Dim oRslt As ECampaignGroup.EditGetResult
                oRslt = oEditGetClient.ResultObject
                If oRslt.PermissionDenied = True Then
                    iReturn = -102
                    ErrorDescription = "Permission denied"
                Else
                    mItem = oRslt
                    CleanResult()
                End If
            End If
        End If

        Return iReturn
    End Function
    ''' <summary>
    ''' Guarantees Campaigns is a list, since btnAdd1 and btnRemove call Find and Add on it directly
    ''' with no null check.
    ''' </summary>
    Private Sub CleanResult()
        If mItem.Campaigns Is Nothing Then
            mItem.Campaigns = New List(Of ECampaignGroup.CampaignItem)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the list box from scratch after each change. Deleted campaigns stay listed with a
    ''' suffix, so a campaign named Spring flagged IsDeleted shows as "Spring (deleted)".
    ''' </summary>
    Private Sub LoadCampaignList()
        Dim oListItem As AccListBoxItem
        lstCampaigns.Items.Clear()
        If mItem.Campaigns?.Count > 0 Then
            For Each oItem As ECampaignGroup.CampaignItem In mItem.Campaigns
                Dim sName As String = oItem.Name
                If oItem.IsDeleted Then
                    sName &= " (deleted)"
                End If
                oListItem = New AccListBoxItem(sName, oItem.CampaignID)
                lstCampaigns.Items.Add(oListItem)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 only when the server reports IsSaved. It returns -101 for a blank name or an HTTP
    ''' failure, -102 for permission denied, -103 when the group was not saved and -136 on an
    ''' exception.
    ''' </summary>
    Private Function mySave() As Integer
        Dim iReturn As Integer

        Try
            Dim sNewName As String
            Dim sNewDescription As String

            ' Trimmed before validation, so a name of only spaces is rejected and stored values
            ' carry no outer whitespace.
            sNewName = txtName.Text.Trim
            sNewDescription = txtDescription.Text.Trim

            If String.IsNullOrWhiteSpace(sNewName) Then
                iReturn = -101
                ErrorDescription = "Please enter a valid Name."
            End If

            If iReturn = 0 Then
                ' Every campaign still in mItem.Campaigns is sent, including ones flagged as
                ' deleted, because only btnRemove drops entries. The whole list goes in one
                ' request rather than separate additions and removals.
                Dim oCampaignIDs As New List(Of String)
                If mItem.Campaigns?.Count > 0 Then
                    For Each oItem As ECampaignGroup.CampaignItem In mItem.Campaigns
                        oCampaignIDs.Add(oItem.CampaignID)
                    Next
                End If

                Dim oEditSaveRequest As New ECampaignGroup.EditSaveRequest
                oEditSaveRequest.aid = ApiCredentials.gApiAid
                oEditSaveRequest.sid = ApiCredentials.gApiSid
                oEditSaveRequest.tzid = TimeZoneInfo.Local.Id

                oEditSaveRequest.IsNewCampaignGroup = mbIsNewItem
                ' For a new group this is the ID the EditGet result supplied; the ID the server
                ' reports back is kept in SavedCampaignGroupID.
                oEditSaveRequest.CampaignGroupID = mItem.CampaignGroupID
                oEditSaveRequest.Name = sNewName
                oEditSaveRequest.Description = sNewDescription
                oEditSaveRequest.CampaignIDs = oCampaignIDs

                Dim oSaveClient As New OaApiClient.ECampaignGroup.EditSave(ApiHttpClient.gApiHttpClient)
                Dim iCallResult As Integer = oSaveClient.DoAction(oEditSaveRequest)
                If iCallResult <> 0 Then
                    iReturn = -101
                    ErrorDescription = oSaveClient.HttpError.Message
                Else
                    Dim oRslt As ECampaignGroup.EditSaveResult
                    oRslt = oSaveClient.ResultObject

                    If oRslt.PermissionDenied = True Then
                        iReturn = -102
                        ErrorDescription = "Permission denied"
                    Else
                        ' Saved takes the server's IsSaved; when it is False, this returns a
                        ' non-zero value.
                        Saved = oRslt.IsSaved
                        SavedCampaignGroupID = oRslt.CampaignGroupID
                        If Saved = False Then
                            iReturn = -103
                            ErrorDescription = "The campaign group was not saved."
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            iReturn = -136
            ErrorDescription = "Unable to save: " & ex.ToString
        End Try
        Return iReturn
    End Function

    ''' <summary>
    ''' Any edits to mItem are simply dropped, because changes reach the server only through mySave.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Saved = False
        Close()
    End Sub

    ''' <summary>
    ''' On failure the dialog stays open with the error shown so the user can correct the input and
    ''' retry; it closes only on success.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim iReturn As Integer = mySave()

        If iReturn <> 0 Then
            MAIN1.oaMsgBox(Me, ErrorDescription, "")
        Else
            Close()
        End If

    End Sub

    ''' <summary>
    ''' Grows the form toward 800 by 800, changing nothing if the working area is already smaller
    ''' than the current form. When widening, X moves left by half the growth to keep the center: a
    ''' 600-wide form at X=300 moves to X=200. On smaller screens the form starts at the left or top
    ''' edge and takes the working-area size, or the minimum size when that is larger. Exceptions
    ''' are swallowed so layout problems never stop the form opening.
    ''' </summary>
    Private Sub frm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try

            Dim WorkArea, FormRect As Size
            Dim FormLoc As Point

            WorkArea = My.Computer.Screen.WorkingArea.Size
            If WorkArea.Width < Me.Size.Width Then Exit Try
            If WorkArea.Height < Me.Size.Height Then Exit Try

            FormRect = My.Computer.Screen.WorkingArea.Size
            FormLoc = Me.Location

            If WorkArea.Width > 800 Then
                FormLoc.X -= CInt(((800 - Me.Size.Width) / 2))
                FormRect.Width = 800
            ElseIf WorkArea.Width < Me.MinimumSize.Width Then
                FormLoc.X = 0
                FormRect.Width = Me.MinimumSize.Width
            Else
                FormLoc.X = 0
                FormRect.Width = WorkArea.Width
            End If

            If WorkArea.Height > 800 Then
                FormLoc.Y -= CInt(((800 - Me.Size.Height) / 2))
                FormRect.Height = 800
            ElseIf WorkArea.Height < Me.MinimumSize.Height Then
                FormLoc.Y = 0
                FormRect.Height = Me.MinimumSize.Height
            Else
                FormLoc.Y = 0
                FormRect.Height = WorkArea.Height
            End If

            Me.Size = FormRect
            Me.Location = FormLoc

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the campaign console in select-only mode. A chosen campaign is added only if its
    ''' CampaignID is not already listed, so picking the same one twice leaves one entry. Setup
    ''' failures show the console's ErrorDescription.
    ''' </summary>
    Private Sub btnAdd1_Click(sender As Object, e As EventArgs) Handles btnAdd1.Click
        Try
            Using oForm As New frmEMCampaignConsoleApi
                With oForm
                    Dim iReturn As Integer = .SetupForSelectOnly("")
                    If iReturn = 0 Then
                        .ShowDialog(Me)
                        If .OK = True AndAlso String.IsNullOrWhiteSpace(.SelectedID) = False Then
                            Dim sCampaignID As String = .SelectedID
                            Dim sCampaignName As String = .SelectedName
                            Dim oResult As ECampaignGroup.CampaignItem = mItem.Campaigns.Find(Function(p) p.CampaignID = sCampaignID)
                            If oResult Is Nothing Then
                                mItem.Campaigns.Add(New ECampaignGroup.CampaignItem With {
                                                    .CampaignID = sCampaignID,
                                                    .Name = sCampaignName
                                                    })
                                LoadCampaignList()
                            End If
                        End If
                    Else
                        MAIN1.oaMsgBox(Me, .ErrorDescription, "")
                    End If
                End With

            End Using
        Catch ex As Exception
            MAIN1.oaMsgBox(Me, ex.ToString, "")
        End Try
    End Sub
    ''' <summary>
    ''' Removes the campaign only from the in-memory list after confirmation; the server sees the
    ''' change on the next save. The selected item's ItemKey is matched against CampaignID, the key
    ''' given to each item in LoadCampaignList.
    ''' </summary>
    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        Try
            If lstCampaigns.SelectedItem IsNot Nothing Then
                Dim oItem As AccListBoxItem = lstCampaigns.SelectedItem
                Dim oCampaignItem As ECampaignGroup.CampaignItem = mItem.Campaigns.Find(Function(p) p.CampaignID = oItem.ItemKey)
                If oCampaignItem IsNot Nothing Then
                    If MAIN1.oaMsgBoxYesNo(Me, "Are you sure you want to remove the selected item?", "", False, False) = True Then
                        mItem.Campaigns.Remove(oCampaignItem)
                        LoadCampaignList()
                    End If
                End If
            End If

        Catch ex As Exception
            MAIN1.oaMsgBox(Me, ex.ToString, "")
        End Try
    End Sub

End Class
End Namespace
