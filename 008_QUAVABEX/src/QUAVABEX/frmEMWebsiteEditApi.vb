Imports DorvaZa

Namespace QUAVABEX
''' <summary>
''' Editor of one marketing website: its name, page headers, company address, time zone, privacy
''' policy and about-us text. Edit shows it as a dialog; New and Copy go through StartWizard,
''' which steps through the same pages with Back and Next before saving.
''' </summary>
Public Class frmEMWebsiteEditApi

    ''' <summary>
    ''' Every failing path of SetupForm, StartWizard and mySave sets ErrorDescription.
    ''' </summary>
    Property ErrorDescription As String
    Property Saved As Boolean
    ''' <summary>
    ''' This is filled from the save result, not from the ID given to SetupForm.
    ''' </summary>
    Property SavedWebsiteID As String

    Private mbIsNewItem As Boolean
    ''' <summary>
    ''' mbWizard is False after SetupForm and becomes True only in StartWizard. It decides both the
    ''' button captions and whether Save advances a page instead of saving.
    ''' </summary>
    Private mbWizard As Boolean
    ''' <summary>
    ''' mItem stays Nothing until GetItem succeeds. StartWizard checks it, but ShowItem and mySave
    ''' read it directly.
    ''' </summary>
    Private mItem As EWebsite.EditGetResult

    ''' <summary>
    ''' Returns 0 when the website is loaded; any other value means failure, with the reason in
    ''' ErrorDescription. A new website with a source ID is a copy of that website.
    ''' </summary>
    Public Function SetupForm(bIsNewItem As Boolean, sWebsiteID As String) As Integer
        Dim iReturn As Integer
        Try
            Icon = My.Resources.ico101
            Saved = False
            SavedWebsiteID = ""
            ErrorDescription = ""
            mItem = Nothing
            mbIsNewItem = bIsNewItem
            ' SetupForm always turns wizard mode off, so a plain dialog shows Save and no Back.
            ' StartWizard must be called after SetupForm to turn wizard mode on.
            mbWizard = False

            ' The buttons are set before loading, so they are right even if the load fails.
            ShowWizardButtons()
            iReturn = GetItem(sWebsiteID)
            ' The controls are filled only after a successful load, since ShowItem dereferences
            ' mItem.
            If iReturn = 0 Then ShowItem()

        Catch ex As Exception
            iReturn = -135
            ErrorDescription = "Unable to setup the form: " & ex.ToString
        End Try
        Return iReturn
    End Function

    ''' <summary>
    ''' Shows the form page by page. Returns 0 when the wizard ran; Saved tells whether it ended
    ''' with a save.
    ''' </summary>
    Public Function StartWizard(oOwner As IWin32Window) As Integer
        Dim iReturn As Integer
        Try
            ' Without a prior successful SetupForm, the wizard returns -812 and shows nothing.
            If mItem Is Nothing Then
                iReturn = -812
                ErrorDescription = "The website is not loaded."
            Else
                mbWizard = True
                TabControl1.SelectedIndex = 0
                ' The buttons are refreshed explicitly because the tab may already be at 0, in
                ' which case no change event fires.
                ShowWizardButtons()
                ' ShowDialog returns only when the form closes, so a return of 0 means the wizard
                ' ran. Whether it saved is in Saved.
                ShowDialog(oOwner)
            End If
        Catch ex As Exception
            iReturn = -135
            ErrorDescription = "Error in StartWizard: " & ex.ToString
        End Try
        Return iReturn
    End Function

    Private Function GetItem(sWebsiteID As String) As Integer
        Dim iReturn As Integer

        ' An edit needs an ID that passes the helper's check with format "B". New items and copies
        ' skip the check.
        If mbIsNewItem = False AndAlso AccGuidHelper.IsValidGuidAndNotNullGuid(sWebsiteID, "B") = False Then
            iReturn = -812
            ErrorDescription = "Invalid WebsiteID"
        End If

        If iReturn = 0 Then
            Dim oRequest As New EWebsite.EditGetRequest
            oRequest.aid = ApiCredentials.gApiAid
            oRequest.sid = ApiCredentials.gApiSid
            oRequest.tzid = TimeZoneInfo.Local.Id
            oRequest.WebsiteID = sWebsiteID
            oRequest.IsNewWebsite = mbIsNewItem

            Dim oClient As New OaApiClient.EWebsite.EditGet(ApiHttpClient.gApiHttpClient)
            ' The checks run in order: transport failure, then a null result, then
            ' PermissionDenied. Only a result that passes all three is kept in mItem.
            If oClient.DoAction(oRequest) <> 0 Then
                iReturn = -101
                ErrorDescription = oClient.HttpError.Message
            ElseIf oClient.ResultObject Is Nothing Then
                iReturn = -101
                ErrorDescription = "Unable to load the website. The result is null."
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
            SetText(txtName, .Name, .NameMax)
            SetText(txtHeader, .Header, .HeaderMax)
            SetText(txtSubheader1, .Subheader1, .Subheader1Max)
            SetText(txtSubheader2, .Subheader2, .Subheader2Max)
            SetText(txtCompany, .Company, .CompanyMax)
            SetText(txtWebsiteUrl, .WebsiteUrl, .WebsiteUrlMax)
            SetText(txtStreet1, .Street1, .Street1Max)
            SetText(txtStreet2, .Street2, .Street2Max)
            SetText(txtCity, .City, .CityMax)
            SetText(txtState, .State, .StateMax)
            SetText(txtZip, .Zip, .ZipMax)
            SetText(txtCountry, .Country, .CountryMax)
            SetText(txtPrivacyPolicy, .PrivacyPolicy, .PrivacyPolicyMax)
            SetText(txtAboutUs, .AboutUs, .AboutUsMax)

            ' The service's list is used where it sent one; otherwise the zones of this machine.
            Dim sTimeZoneID As String = .TimeZoneID
            ' A website with no stored zone starts on this machine's local zone.
            If String.IsNullOrEmpty(sTimeZoneID) Then sTimeZoneID = TimeZoneInfo.Local.Id
            cboTimeZone.Items.Clear()
            If .TimeZones IsNot Nothing AndAlso .TimeZones.Count > 0 Then
                For Each oZone As EWebsite.TimeZoneItem In .TimeZones
                    Dim i As Integer = cboTimeZone.Items.Add(New AccListBoxItem(oZone.DisplayName, oZone.TimeZoneID))
                    ' IDs are matched as plain strings. If the same ID appeared twice, the later
                    ' entry would be selected.
                    If oZone.TimeZoneID = sTimeZoneID Then cboTimeZone.SelectedIndex = i
                Next
            Else
                For Each oZone As TimeZoneInfo In TimeZoneInfo.GetSystemTimeZones()
                    Dim i As Integer = cboTimeZone.Items.Add(New AccListBoxItem(oZone.DisplayName, oZone.Id))
                    If oZone.Id = sTimeZoneID Then cboTimeZone.SelectedIndex = i
                Next
            End If
            ' A zone that is not in the list is kept as it was saved.
            If cboTimeZone.SelectedIndex < 0 Then cboTimeZone.SelectedIndex = cboTimeZone.Items.Add(New AccListBoxItem(sTimeZoneID, sTimeZoneID))
        End With
    End Sub

    Private Sub SetText(oText As TextBox, sValue As String, iMax As Integer)
        ' A maximum of 0 or less keeps the designed MaxLength. For example, NameMax 0 leaves
        ' txtName's limit as it was.
        If iMax > 0 Then oText.MaxLength = iMax
        oText.Text = sValue
    End Sub

    Private Function mySave() As Integer
        Dim iReturn As Integer
        Try
            ' Name is the only required field, and the other texts may be empty. On failure, the
            ' Name page is brought forward so the user sees the problem.
            If String.IsNullOrWhiteSpace(txtName.Text) Then
                iReturn = -101
                ErrorDescription = "Please enter a valid Name."
                TabControl1.SelectedTab = TabPageName
            End If

            If iReturn = 0 Then
                Dim oRequest As New EWebsite.EditSaveRequest
                oRequest.aid = ApiCredentials.gApiAid
                oRequest.sid = ApiCredentials.gApiSid
                oRequest.tzid = TimeZoneInfo.Local.Id
                oRequest.IsNewWebsite = mbIsNewItem
                oRequest.WebsiteID = mItem.WebsiteID
                ' Every text field is trimmed before it is sent.
                oRequest.Name = txtName.Text.Trim
                oRequest.Header = txtHeader.Text.Trim
                oRequest.Subheader1 = txtSubheader1.Text.Trim
                oRequest.Subheader2 = txtSubheader2.Text.Trim
                oRequest.Company = txtCompany.Text.Trim
                oRequest.WebsiteUrl = txtWebsiteUrl.Text.Trim
                oRequest.Street1 = txtStreet1.Text.Trim
                oRequest.Street2 = txtStreet2.Text.Trim
                oRequest.City = txtCity.Text.Trim
                oRequest.State = txtState.Text.Trim
                oRequest.Zip = txtZip.Text.Trim
                oRequest.Country = txtCountry.Text.Trim
                oRequest.PrivacyPolicy = txtPrivacyPolicy.Text.Trim
                oRequest.AboutUs = txtAboutUs.Text.Trim
                ' ShowItem always leaves a zone selected, because it appends the saved one when
                ' unmatched. The fallback to the loaded zone covers an empty selection.
                If cboTimeZone.SelectedItem IsNot Nothing Then
                    oRequest.TimeZoneID = CType(cboTimeZone.SelectedItem, AccListBoxItem).ItemKey
                Else
                    oRequest.TimeZoneID = mItem.TimeZoneID
                End If
                ' The notifications have no page here; they are saved as loaded.
                oRequest.NotifyOwner = mItem.NotifyOwner
                oRequest.NotifyUsers = mItem.NotifyUsers

                Dim oClient As New OaApiClient.EWebsite.EditSave(ApiHttpClient.gApiHttpClient)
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
                    ' Saved follows the service's IsSaved flag, so a return of 0 alone does not
                    ' mean the website was written.
                    Saved = oClient.ResultObject.IsSaved
                    SavedWebsiteID = oClient.ResultObject.WebsiteID
                End If
            End If
        Catch ex As Exception
            iReturn = -136
            ErrorDescription = "Unable to save: " & ex.ToString
        End Try
        Return iReturn
    End Function

    ''' <summary>
    ''' In the wizard, Save reads Next until the last page and Back is shown from the second page.
    ''' </summary>
    Private Sub ShowWizardButtons()
        btnBack.Visible = mbWizard
        btnBack.Enabled = TabControl1.SelectedIndex > 0
        ' For example, with three tabs, indices 0 and 1 show "Next" and index 2 shows "Save".
        ' Outside the wizard the caption is always "Save".
        If mbWizard AndAlso TabControl1.SelectedIndex < TabControl1.TabCount - 1 Then
            btnSave.Text = "Next"
        Else
            btnSave.Text = "Save"
        End If
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' The captions stay in step whether the page changes through Back, Next, mySave or a click
        ' on a tab.
        ShowWizardButtons()
    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        ' The guard stops Back at the first page.
        If TabControl1.SelectedIndex > 0 Then TabControl1.SelectedIndex -= 1
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Saved = False
        Close()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' In the wizard, Save on any page but the last only advances one page. Validation and
        ' saving happen on the last page, or at once outside the wizard.
        If mbWizard AndAlso TabControl1.SelectedIndex < TabControl1.TabCount - 1 Then
            TabControl1.SelectedIndex += 1
        ElseIf mySave() <> 0 Then
            ' The form stays open after a failure. mySave may already have switched to the Name
            ' page.
            MAIN1.oaMsgBox(Me, ErrorDescription, "")
        Else
            Close()
        End If
    End Sub

End Class
End Namespace
