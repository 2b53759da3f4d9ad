Imports DorvaZa
Imports QUAVABEX.ApiEmailService

Namespace QUAVABEX
''' <summary>
''' First-time setup of email marketing, step by step: the marketing website (an existing one or
''' a new one from the company address), then the sender (an existing verified email or a new
''' one, which is sent a verification email), then Finish. The Right_ flags set which choices are
''' offered. NewWebsiteCreated and OpenConsole tell the caller what to do next.
''' </summary>
Public Class frmEMSetupWizardApi

    ''' <summary>
    ''' Set by SetupForm and mySave with the reason for a non-zero return; SetupForm clears it
    ''' first.
    ''' </summary>
    Property ErrorDescription As String
    ''' <summary>
    ''' The four Right_ flags must be set before SetupForm. It fails with -125 unless at least one
    ''' website right and at least one verified email right are True.
    ''' </summary>
    Property Right_AssignWebsite As Boolean
    Property Right_CreateWebsite As Boolean
    Property Right_AssignVerifiedEmail As Boolean
    Property Right_CreateVerifiedEmail As Boolean

    ''' <summary>
    ''' Cleared by SetupForm and set only from the server's answer to a successful save.
    ''' </summary>
    Private mbNewWebsiteCreated As Boolean
    Public ReadOnly Property NewWebsiteCreated As Boolean
        Get
            Return mbNewWebsiteCreated
        End Get
    End Property

    ''' <summary>
    ''' Becomes True only after a successful save with chkOpenConsole checked. Cancel sets it back
    ''' to False.
    ''' </summary>
    Private mbOpenConsole As Boolean
    Public ReadOnly Property OpenConsole As Boolean
        Get
            Return mbOpenConsole
        End Get
    End Property

    ''' <summary>
    ''' Loads the websites and verified emails the user may send with. Returns 0 on success;
    ''' otherwise the reason is in ErrorDescription.
    ''' </summary>
    Public Function SetupForm() As Integer
        ' Starts at 0. Each later step runs only while it is still 0, so the caller gets the code
        ' and message of the first failure.
        Dim iReturn As Integer
        Try
            Icon = My.Resources.ico101
            ErrorDescription = ""
            mbNewWebsiteCreated = False
            mbOpenConsole = False

            ' For example, Right_AssignWebsite True and Right_CreateWebsite False passes the
            ' website half. With both email rights False, the email half fails and the result is
            ' -125.
            If Not (Right_AssignWebsite OrElse Right_CreateWebsite) OrElse Not (Right_AssignVerifiedEmail OrElse Right_CreateVerifiedEmail) Then
                iReturn = -125
                ErrorDescription = "You do not have permission to set up email marketing."
            End If

            Dim sError As String = ""
            If iReturn = 0 Then
                ' A Nothing list means the call failed, and its reason is in sError.
                Dim oWebsites As List(Of EWebsite.ListItem) = ApiEWebsiteList.GetWebsiteListAccessSendAsList(sError)
                If oWebsites Is Nothing Then
                    iReturn = -101
                    ErrorDescription = sError
                Else
                    cboWebsite.Items.Clear()
                    For Each oItem As EWebsite.ListItem In oWebsites
                        ' Hidden websites are left out of the list.
                        If oItem.IsHidden = False Then cboWebsite.Items.Add(New AccListBoxItem(oItem.Name, oItem.WebsiteID))
                    Next
                    ' The first entry is preselected. An empty list leaves no selection, and the
                    ' "existing" choice is then disabled below.
                    If cboWebsite.Items.Count > 0 Then cboWebsite.SelectedIndex = 0
                End If
            End If

            If iReturn = 0 Then
                Dim oEmails As List(Of EVerifiedEmail.ListItem) = ApiEVerifiedEmailList.GetVerifiedEmailListAccessSendAsList(sError)
                If oEmails Is Nothing Then
                    iReturn = -101
                    ErrorDescription = sError
                Else
                    cboVerifiedEmail.Items.Clear()
                    For Each oItem As EVerifiedEmail.ListItem In oEmails
                        ' Hidden senders are left out, but unverified ones are kept. If the save
                        ' result reports an unverified sender, mySave sends it the verification
                        ' email.
                        If oItem.IsHidden = False Then cboVerifiedEmail.Items.Add(New AccListBoxItem(ApiEVerifiedEmailList.FormatFull(oItem, True), oItem.VerifiedEmailID))
                    Next
                    If cboVerifiedEmail.Items.Count > 0 Then cboVerifiedEmail.SelectedIndex = 0
                End If
            End If

            If iReturn = 0 Then
                ' An existing item is offered only when there is one and the user may assign it.
                rbWebsiteExisting.Enabled = Right_AssignWebsite AndAlso cboWebsite.Items.Count > 0
                rbWebsiteNew.Enabled = Right_CreateWebsite
                ' "Existing" is preferred when it is enabled. Otherwise "New" is checked even if
                ' it is disabled, and the check at 712 catches that case.
                rbWebsiteExisting.Checked = rbWebsiteExisting.Enabled
                rbWebsiteNew.Checked = Not rbWebsiteExisting.Enabled
                rbEmailExisting.Enabled = Right_AssignVerifiedEmail AndAlso cboVerifiedEmail.Items.Count > 0
                rbEmailNew.Enabled = Right_CreateVerifiedEmail
                rbEmailExisting.Checked = rbEmailExisting.Enabled
                rbEmailNew.Checked = Not rbEmailExisting.Enabled
                ' For example, with no visible websites and no create right, both website buttons
                ' are disabled and setup fails with -187.
                If (rbWebsiteExisting.Enabled OrElse rbWebsiteNew.Enabled) = False OrElse (rbEmailExisting.Enabled OrElse rbEmailNew.Enabled) = False Then
                    iReturn = -187
                    ErrorDescription = "There is no website or verified email that you have permission to use."
                End If
            End If

            If iReturn = 0 Then
                cboTimeZone.Items.Clear()
                ' Each time zone is keyed by its Id, and the machine's local zone is preselected.
                For Each oZone As TimeZoneInfo In TimeZoneInfo.GetSystemTimeZones()
                    Dim i As Integer = cboTimeZone.Items.Add(New AccListBoxItem(oZone.DisplayName, oZone.Id))
                    If oZone.Id = TimeZoneInfo.Local.Id Then cboTimeZone.SelectedIndex = i
                Next
                ' Items.Add returns the new index. If the local zone is not among the system
                ' zones, it is appended and selected, so cboTimeZone always has a selection for
                ' mySave.
                If cboTimeZone.SelectedIndex < 0 Then cboTimeZone.SelectedIndex = cboTimeZone.Items.Add(New AccListBoxItem(TimeZoneInfo.Local.DisplayName, TimeZoneInfo.Local.Id))
                ' These defaults are applied only after every load step has succeeded.
                chkOpenConsole.Checked = True
                TabControl1.SelectedIndex = 0
                ShowChoices()
                ShowButtons()
            End If

        Catch ex As Exception
            iReturn = -135
            ErrorDescription = "Unable to setup the form: " & ex.ToString
        End Try
        Return iReturn
    End Function

    ''' <summary>
    ''' Enables only the inputs of the checked choice. mySave likewise reads only the checked
    ''' choice's fields.
    ''' </summary>
    Private Sub ShowChoices()
        cboWebsite.Enabled = rbWebsiteExisting.Checked
        pnlWebsiteNew.Enabled = rbWebsiteNew.Checked
        cboVerifiedEmail.Enabled = rbEmailExisting.Checked
        pnlEmailNew.Enabled = rbEmailNew.Checked
    End Sub

    ''' <summary>
    ''' Back is disabled on the first tab. Next reads "Finish" on the last tab, so with two tabs
    ''' index 1 shows Finish.
    ''' </summary>
    Private Sub ShowButtons()
        btnBack.Enabled = TabControl1.SelectedIndex > 0
        If TabControl1.SelectedIndex < TabControl1.TabCount - 1 Then
            btnNext.Text = "Next"
        Else
            btnNext.Text = "Finish"
        End If
    End Sub

    ''' <summary>
    ''' All four radio buttons share this handler to keep the enabled inputs in step with the
    ''' choice.
    ''' </summary>
    Private Sub rb_CheckedChanged(sender As Object, e As EventArgs) Handles rbWebsiteExisting.CheckedChanged, rbWebsiteNew.CheckedChanged, rbEmailExisting.CheckedChanged, rbEmailNew.CheckedChanged
        ShowChoices()
    End Sub

    ''' <summary>
    ''' Tabs clicked directly also refresh the buttons, not only Back and Next.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ShowButtons()
    End Sub

    ''' <summary>
    ''' Checks one page. Returns "" when it is complete, else what is missing.
    ''' </summary>
    Private Function CheckPage(oPage As TabPage) As String
        ' Pages other than these two always pass.
        If oPage Is TabPageWebsite Then
            If rbWebsiteExisting.Checked AndAlso cboWebsite.SelectedItem Is Nothing Then Return "Please select a website."
            If rbWebsiteNew.Checked AndAlso String.IsNullOrWhiteSpace(txtCompanyName.Text) Then Return "Please enter the Company Name."
        ElseIf oPage Is TabPageEmail Then
            If rbEmailExisting.Checked AndAlso cboVerifiedEmail.SelectedItem Is Nothing Then Return "Please select a verified email."
            If rbEmailNew.Checked Then
                If String.IsNullOrWhiteSpace(txtEmailName.Text) Then Return "Please enter the Name."
                Dim sAddress As String = txtEmailAddress.Text.Trim
                If sAddress.Contains("@") = False OrElse sAddress.Contains(" ") Then Return "Please enter a valid Email Address."
            End If
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Returns "" when nothing is selected, so the request then carries an empty ID rather than
    ''' failing here.
    ''' </summary>
    Private Function SelectedKey(oCombo As ComboBox) As String
        If oCombo.SelectedItem Is Nothing Then Return ""
        Return CType(oCombo.SelectedItem, AccListBoxItem).ItemKey
    End Function

    ''' <summary>
    ''' Builds one request. For the website and for the sender, it carries either the details of a
    ''' new item or the key of the chosen existing one.
    ''' </summary>
    Private Function mySave() As Integer
        Dim iReturn As Integer
        Try
            Dim oRequest As New EmailMarketing.SetupWizardSaveRequest
            oRequest.aid = ApiCredentials.gApiAid
            oRequest.sid = ApiCredentials.gApiSid
            oRequest.tzid = TimeZoneInfo.Local.Id

            ' A new website is sent with an empty WebsiteID and trimmed address fields.
            oRequest.IsNewWebsite = rbWebsiteNew.Checked
            If rbWebsiteNew.Checked Then
                oRequest.WebsiteID = ""
                oRequest.IsAllUsersWebsite = chkAllUsersWebsite.Checked
                oRequest.CompanyName = txtCompanyName.Text.Trim
                oRequest.CompanyWebsite = txtCompanyWebsite.Text.Trim
                oRequest.Street1 = txtStreet1.Text.Trim
                oRequest.Street2 = txtStreet2.Text.Trim
                oRequest.City = txtCity.Text.Trim
                oRequest.State = txtState.Text.Trim
                oRequest.Zip = txtZip.Text.Trim
                oRequest.Country = txtCountry.Text.Trim
                oRequest.PrivacyPolicy = txtPrivacyPolicy.Text.Trim
                ' cboTimeZone always has a selection after SetupForm, so this is a zone Id.
                oRequest.TimeZoneID = SelectedKey(cboTimeZone)
            Else
                oRequest.WebsiteID = SelectedKey(cboWebsite)
            End If

            oRequest.IsNewVerifiedEmail = rbEmailNew.Checked
            If rbEmailNew.Checked Then
                oRequest.VerifiedEmailID = ""
                oRequest.IsAllUsersVerifiedEmail = chkAllUsersEmail.Checked
                oRequest.EmailName = txtEmailName.Text.Trim
                oRequest.EmailAddress = txtEmailAddress.Text.Trim
                ' A new sender is assigned to the signed-in user's uid.
                oRequest.AssignedToUid = ApiCredentials.gApiUid
            Else
                oRequest.VerifiedEmailID = SelectedKey(cboVerifiedEmail)
            End If

            Dim oClient As New OaApiClient.EmailMarketing.SetupWizardSave(ApiHttpClient.gApiHttpClient)
            ' Same checks as the other API calls: -101 for a failed call or a null result, -102
            ' for permission denied.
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
                Dim oResult As EmailMarketing.SetupWizardSaveResult = oClient.ResultObject
                ' Both caller flags are set only on this success path.
                mbNewWebsiteCreated = oResult.IsNewWebsiteCreated
                mbOpenConsole = chkOpenConsole.Checked

                ' A sender that is not verified yet is sent the verification email at once.
                If oResult.IsSavedVerified = False AndAlso String.IsNullOrEmpty(oResult.SavedVerifiedEmailID) = False Then
                    Dim oSend As New ApiSendVerifyEmail
                    ' A failed verification send is only shown to the user. iReturn stays 0, so
                    ' the wizard still closes as saved.
                    If oSend.SendVerifyEmail(oResult.SavedVerifiedEmailID, oResult.SavedWebsiteID) <> 0 Then
                        MAIN1.oaMsgBox(Me, oSend.ErrorDescription, "")
                    Else
                        MAIN1.oaMsgBox(Me, "Check for an email sent to " & oResult.SavedVerifiedEmailAddress & " and follow the instructions in the email to verify the address.", "")
                    End If
                End If
            End If
        Catch ex As Exception
            iReturn = -136
            ErrorDescription = "Unable to save: " & ex.ToString
        End Try
        Return iReturn
    End Function

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        ' Going back never validates, so an unfinished page can be left.
        If TabControl1.SelectedIndex > 0 Then TabControl1.SelectedIndex -= 1
    End Sub

    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        ' Next checks only the page on screen.
        Dim sMissing As String = CheckPage(TabControl1.SelectedTab)
        If sMissing.Length > 0 Then
            MAIN1.oaMsgBox(Me, sMissing, "")
        ElseIf TabControl1.SelectedIndex < TabControl1.TabCount - 1 Then
            TabControl1.SelectedIndex += 1
        Else
            ' Finish: every page is checked again, in case a tab was clicked directly.
            For Each oPage As TabPage In TabControl1.TabPages
                sMissing = CheckPage(oPage)
                If sMissing.Length > 0 Then
                    ' Switches to the first incomplete page before showing what is missing.
                    TabControl1.SelectedTab = oPage
                    MAIN1.oaMsgBox(Me, sMissing, "")
                    Return
                End If
            Next
            ' On failure the wizard stays open, so the user can correct the entries and press
            ' Finish again.
            If mySave() <> 0 Then
                MAIN1.oaMsgBox(Me, ErrorDescription, "")
            Else
                Close()
            End If
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Cancel leaves NewWebsiteCreated as it is, which is still False unless a save has
        ' succeeded.
        mbOpenConsole = False
        Close()
    End Sub

End Class
End Namespace
