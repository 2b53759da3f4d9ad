Imports DorvaZa

Namespace QUAVABEX
''' <summary>
''' Editor of one email campaign: name, goal, status, the email document it sends, the sender,
''' the marketing website, how contact names are written and when sent emails expire. New, Copy
''' (new with a source ID) and Edit all go through SetupForm.
''' </summary>
Public Class frmEMCampaignEditApi

    ''' <summary>
    ''' ErrorDescription is filled only when SetupForm or mySave returns non-zero, so callers should
    ''' read it only after such a return.
    ''' </summary>
    Property ErrorDescription As String
    Property Saved As Boolean
    ''' <summary>
    ''' SavedCampaignID is the ID in the save result, so the caller learns the campaign's ID from it
    ''' even when the campaign was created by this save.
    ''' </summary>
    Property SavedCampaignID As String

    ''' <summary>
    ''' mbIsNewItem goes into both the load request and the save request, so New and Copy stay new
    ''' until the server saves them.
    ''' </summary>
    Private mbIsNewItem As Boolean
    ''' <summary>
    ''' mySave reads CampaignID and both notification fields from mItem, so a save needs a SetupForm
    ''' call that returned 0.
    ''' </summary>
    Private mItem As ECampaign.EditGetResult
    ''' <summary>
    ''' msEmailDocID holds the chosen document's ID, because the label beside it shows only the
    ''' name; btnSelectDoc_Click is the only place that changes it after load.
    ''' </summary>
    Private msEmailDocID As String

    ''' <summary>
    ''' Names shown for ECampaign.EditGetResult.ContactNameFormatEnum, in the enum's order.
    ''' </summary>
    Private ReadOnly msContactNameFormats() As String = {
        "First Last, or Company", "First Last", "First", "Title First Last", "Title Last",
        "Company", "First, or Company", "Company, or First Last", "Company, or First", "(Blank)"}

    ''' <summary>
    ''' Returns 0 when the campaign is loaded and shown; any other value means failure, with the
    ''' reason in ErrorDescription.
    ''' </summary>
    Public Function SetupForm(bIsNewItem As Boolean, sCampaignID As String) As Integer
        ' iReturn starts at 0 and stays 0 unless a step fails.
        Dim iReturn As Integer
        Try
            Icon = My.Resources.ico101
            ' Results are cleared before loading, so a failed setup leaves Saved False, no saved
            ' ID and mItem Nothing.
            Saved = False
            SavedCampaignID = ""
            ErrorDescription = ""
            mItem = Nothing
            mbIsNewItem = bIsNewItem

            ' ShowItem reads every field of mItem, so it runs only after GetItem returned 0.
            iReturn = GetItem(sCampaignID)
            If iReturn = 0 Then ShowItem()

        Catch ex As Exception
            iReturn = -135
            ErrorDescription = "Unable to setup the form: " & ex.ToString
        End Try
        Return iReturn
    End Function

    Private Function GetItem(sCampaignID As String) As Integer
        Dim iReturn As Integer

        ' Only Edit needs a valid, non-null ID in the "B" format; for New and Copy the ID goes to
        ' the server unchecked.
        If mbIsNewItem = False AndAlso AccGuidHelper.IsValidGuidAndNotNullGuid(sCampaignID, "B") = False Then
            iReturn = -812
            ErrorDescription = "Invalid CampaignID"
        End If

        If iReturn = 0 Then
            Dim oRequest As New ECampaign.EditGetRequest
            oRequest.aid = ApiCredentials.gApiAid
            oRequest.sid = ApiCredentials.gApiSid
            oRequest.tzid = TimeZoneInfo.Local.Id
            oRequest.CampaignID = sCampaignID
            oRequest.IsNewCampaign = mbIsNewItem

            Dim oClient As New OaApiClient.ECampaign.EditGet(ApiHttpClient.gApiHttpClient)
            ' The checks run in order: transport failure, then a null result, then permission.
            ' mItem is assigned only when all three pass.
            If oClient.DoAction(oRequest) <> 0 Then
                iReturn = -101
                ErrorDescription = oClient.HttpError.Message
            ElseIf oClient.ResultObject Is Nothing Then
                iReturn = -101
                ErrorDescription = "Unable to load the campaign. The result is null."
            ElseIf oClient.ResultObject.PermissionDenied = True Then
                iReturn = -102
                ErrorDescription = "Permission denied"
            Else
                mItem = oClient.ResultObject
            End If
        End If

        Return iReturn
    End Function

    Private Sub ShowItem()
        With mItem
            ' Limits are applied only when positive, so a 0 from the server keeps the designer's
            ' MaxLength.
            If .NameMax > 0 Then txtName.MaxLength = .NameMax
            If .DescriptionMax > 0 Then txtDescription.MaxLength = .DescriptionMax
            If .GoalMax > 0 Then txtGoal.MaxLength = .GoalMax
            If .NextActionMax > 0 Then txtNextAction.MaxLength = .NextActionMax
            txtName.Text = .Name
            txtDescription.Text = .Description
            txtGoal.Text = .Goal
            txtNextAction.Text = .NextAction
            chkClosed.Checked = .StatusIsClosed

            msEmailDocID = .EmailDocID
            lblEmailDocValue.Text = .EmailDocName
            ' A deleted document stays selected and is only marked, so the user can see it and
            ' pick another one.
            If .IsEmailDocDeleted Then lblEmailDocValue.Text &= " (deleted)"

            ' Each item stores its ID as its key, and SelectedKey reads that key back on save.
            cboVerifiedEmail.Items.Clear()
            If .VerifiedEmails IsNot Nothing Then
                For Each oEmail As EVerifiedEmail.ListItem In .VerifiedEmails
                    Dim sName As String = oEmail.EmailName & " <" & oEmail.EmailAddress & ">"
                    ' Senders that are not verified are still listed, with a marker.
                    If oEmail.IsVerified = False Then sName &= " (not verified)"
                    Dim i As Integer = cboVerifiedEmail.Items.Add(New AccListBoxItem(sName, oEmail.VerifiedEmailID))
                    ' If no listed ID matches, the combo has no selection and the save sends ""
                    ' for this field.
                    If oEmail.VerifiedEmailID = .VerifiedEmailID Then cboVerifiedEmail.SelectedIndex = i
                Next
            End If

            cboWebsite.Items.Clear()
            If .Websites IsNot Nothing Then
                For Each oWebsite As EWebsite.ListItem In .Websites
                    Dim i As Integer = cboWebsite.Items.Add(New AccListBoxItem(oWebsite.Name, oWebsite.WebsiteID))
                    If oWebsite.WebsiteID = .WebsiteID Then cboWebsite.SelectedIndex = i
                Next
            End If

            cboContactNameFormat.Items.Clear()
            cboContactNameFormat.Items.AddRange(msContactNameFormats)
            ' The enum value is used as the list index. For example, 9 selects "(Blank)", while 10
            ' or -1 falls back to index 0, "First Last, or Company".
            If CInt(.ContactNameFormat) >= 0 AndAlso CInt(.ContactNameFormat) < msContactNameFormats.Length Then
                cboContactNameFormat.SelectedIndex = CInt(.ContactNameFormat)
            Else
                cboContactNameFormat.SelectedIndex = 0
            End If

            ' NumericUpDown.Value throws outside Minimum..Maximum, so an out-of-range value leaves
            ' the control at its current value.
            If .ExpireSentEmailDays >= nudExpireDays.Minimum AndAlso .ExpireSentEmailDays <= nudExpireDays.Maximum Then
                nudExpireDays.Value = .ExpireSentEmailDays
            End If
            chkExpireDate.Checked = .IsExpireDateValid
            ' DateTimePicker.Value throws outside MinDate..MaxDate. The date is also skipped when
            ' it is not marked valid, and the picker keeps its own value.
            If .IsExpireDateValid AndAlso .ExpireDate >= dtpExpireDate.MinDate AndAlso .ExpireDate <= dtpExpireDate.MaxDate Then
                dtpExpireDate.Value = .ExpireDate
            End If
            ' Set directly because assigning the same Checked value raises no CheckedChanged, so
            ' the handler alone would not always run.
            dtpExpireDate.Enabled = chkExpireDate.Checked
        End With
    End Sub

    ''' <summary>
    ''' Returns "" when nothing is selected. The cast works because both combos are filled only with
    ''' AccListBoxItem objects in ShowItem.
    ''' </summary>
    Private Function SelectedKey(oCombo As ComboBox) As String
        If oCombo.SelectedItem Is Nothing Then Return ""
        Return CType(oCombo.SelectedItem, AccListBoxItem).ItemKey
    End Function

    Private Function mySave() As Integer
        Dim iReturn As Integer
        Try
            Dim sNewName As String = txtName.Text.Trim
            ' The name is trimmed before the check. A blank name stops the save and switches to
            ' the Name tab so the user sees the field.
            If String.IsNullOrWhiteSpace(sNewName) Then
                iReturn = -101
                ErrorDescription = "Please enter a valid Name."
                TabControl1.SelectedTab = TabPageName
            End If

            If iReturn = 0 Then
                Dim oRequest As New ECampaign.EditSaveRequest
                oRequest.aid = ApiCredentials.gApiAid
                oRequest.sid = ApiCredentials.gApiSid
                oRequest.tzid = TimeZoneInfo.Local.Id
                oRequest.IsNewCampaign = mbIsNewItem
                ' The ID comes from the loaded result, not from the argument given to SetupForm,
                ' so Copy saves under whatever ID the server returned for the new campaign.
                oRequest.CampaignID = mItem.CampaignID
                oRequest.Name = sNewName
                oRequest.Description = txtDescription.Text.Trim
                oRequest.Goal = txtGoal.Text.Trim
                oRequest.NextAction = txtNextAction.Text.Trim
                oRequest.StatusIsClosed = chkClosed.Checked
                oRequest.EmailDocID = msEmailDocID
                oRequest.VerifiedEmailID = SelectedKey(cboVerifiedEmail)
                oRequest.WebsiteID = SelectedKey(cboWebsite)
                ' SelectedIndex is -1 when nothing is selected, and Math.Max turns that into 0.
                oRequest.ContactNameFormat = Math.Max(cboContactNameFormat.SelectedIndex, 0)
                oRequest.ExpireSentEmailDays = CInt(nudExpireDays.Value)
                oRequest.IsExpireDateValid = chkExpireDate.Checked
                ' The time of day is dropped. The date is sent even when the box is unchecked, and
                ' IsExpireDateValid tells the server whether it applies.
                oRequest.ExpireDate = dtpExpireDate.Value.Date
                ' The notifications have no page here; they are saved as loaded.
                oRequest.NotifyFrom = mItem.NotifyFrom
                oRequest.NotifyUsers = mItem.NotifyUsers

                Dim oClient As New OaApiClient.ECampaign.EditSave(ApiHttpClient.gApiHttpClient)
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
                    ' Saved takes the server's IsSaved, so a return of 0 can still leave Saved
                    ' False.
                    Saved = oClient.ResultObject.IsSaved
                    SavedCampaignID = oClient.ResultObject.CampaignID
                End If
            End If
        Catch ex As Exception
            iReturn = -136
            ErrorDescription = "Unable to save: " & ex.ToString
        End Try
        Return iReturn
    End Function

    ''' <summary>
    ''' Opens the document console in campaign mode, with the current document as its default. Only
    ''' a confirmed, non-empty choice replaces msEmailDocID, and the new label has no " (deleted)"
    ''' marker.
    ''' </summary>
    Private Sub btnSelectDoc_Click(sender As Object, e As EventArgs) Handles btnSelectDoc.Click
        Try
            Using frm As New frmEMEmailMergeDocConsoleApi
                frm.SelectMessage = "Select the email document for this campaign."
                If frm.Setup_EditCampaign(msEmailDocID) <> 0 Then
                    MAIN1.oaMsgBox(Me, frm.ErrorDescription, "")
                Else
                    frm.ShowDialog(Me)
                    If frm.OK AndAlso String.IsNullOrEmpty(frm.SelectedID) = False Then
                        msEmailDocID = frm.SelectedID
                        lblEmailDocValue.Text = frm.SelectedName
                    End If
                End If
            End Using
        Catch ex As Exception
            MAIN1.oaMsgBox(Me, ex.ToString, "")
        End Try
    End Sub

    Private Sub chkExpireDate_CheckedChanged(sender As Object, e As EventArgs) Handles chkExpireDate.CheckedChanged
        ' Keeps the picker usable only while the expiry date is switched on.
        dtpExpireDate.Enabled = chkExpireDate.Checked
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Saved = False
        Close()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' The form stays open on failure so the user can correct the input; it closes only after a
        ' return of 0.
        If mySave() <> 0 Then
            MAIN1.oaMsgBox(Me, ErrorDescription, "")
        Else
            Close()
        End If
    End Sub

End Class
End Namespace
