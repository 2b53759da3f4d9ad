Imports DorvaZa
Imports QUAVABEX.ApiEmailService

Namespace QUAVABEX
''' <summary>
''' Sends one email document to one contact. It shows the merged email for the contact, lets the
''' user change the sender (verified email) and the marketing website, and sends on Send. Sent,
''' SentEmailID and SentDocumentName report the send; VerifiedEmailID and WebsiteID hold the
''' sender and website last chosen, set them before SetupForm to preselect.
''' </summary>
Public Class frmEMEmail_SendSingleApi

    Public Property ErrorDescription As String
    Public Property VerifiedEmailID As String
    Public Property WebsiteID As String

    Private mbSent As Boolean
    Public ReadOnly Property Sent As Boolean
        Get
            Return mbSent
        End Get
    End Property

    Private msSentEmailID As String
    Public ReadOnly Property SentEmailID As String
        Get
            If msSentEmailID Is Nothing Then msSentEmailID = ""
            Return msSentEmailID
        End Get
    End Property

    Private msSentDocumentName As String
    Public ReadOnly Property SentDocumentName As String
        Get
            If msSentDocumentName Is Nothing Then msSentDocumentName = ""
            Return msSentDocumentName
        End Get
    End Property

    Private msDocID As String
    Private mOptionsSingleEmail As DorvaZa.Options.SingleEmailSettingsEx
    Private msEntryID As String
    Private mbIsSetup As Boolean

    ''' <summary>
    ''' Loads the senders and websites the user may send with and the preview of the document for
    ''' the contact. Returns 0 on success; otherwise the reason is in ErrorDescription.
    ''' </summary>
    Public Function SetupForm(sDocID As String, sEntryID As String) As Integer
        Dim iReturn As Integer
        Try
            ErrorDescription = ""
            mbSent = False
            msSentEmailID = ""
            msSentDocumentName = ""
            mbIsSetup = False
            Me.Icon = My.Resources.ico101

            If AccGuidHelper.IsValidGuidAndNotNullGuid(sDocID, "B") = False Then
                iReturn = -101
                ErrorDescription = "Please select an email document."
            ElseIf AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") = False Then
                iReturn = -101
                ErrorDescription = "You must select a contact."
            End If
            msDocID = sDocID
            msEntryID = sEntryID

            Dim sError As String = ""
            If iReturn = 0 Then
                Dim oWebsites As List(Of EWebsite.ListItem) = ApiEWebsiteList.GetWebsiteListAccessSendAsList(sError)
                If oWebsites Is Nothing Then
                    iReturn = -101
                    ErrorDescription = sError
                Else
                    cboWebsites.Items.Clear()
                    For Each oItem As EWebsite.ListItem In oWebsites
                        If oItem.IsHidden = False Then
                            Dim i As Integer = cboWebsites.Items.Add(New AccListBoxItem(oItem.Name, oItem.WebsiteID))
                            If oItem.WebsiteID = WebsiteID Then cboWebsites.SelectedIndex = i
                        End If
                    Next
                    If cboWebsites.SelectedIndex < 0 AndAlso cboWebsites.Items.Count > 0 Then cboWebsites.SelectedIndex = 0
                    If cboWebsites.Items.Count = 0 Then
                        iReturn = -111
                        ErrorDescription = "You must have an active email marketing website to send an email."
                    End If
                End If
            End If

            If iReturn = 0 Then
                Dim oEmails As List(Of EVerifiedEmail.ListItem) = ApiEVerifiedEmailList.GetVerifiedEmailListAccessSendAsList(sError)
                If oEmails Is Nothing Then
                    iReturn = -101
                    ErrorDescription = sError
                Else
                    cboVerifiedEmails.Items.Clear()
                    For Each oItem As EVerifiedEmail.ListItem In oEmails
                        ' Only verified, active senders can send.
                        If oItem.IsVerified AndAlso oItem.IsHidden = False Then
                            Dim i As Integer = cboVerifiedEmails.Items.Add(New AccListBoxItem(ApiEVerifiedEmailList.FormatFull(oItem, True), oItem.VerifiedEmailID))
                            If oItem.VerifiedEmailID = VerifiedEmailID Then cboVerifiedEmails.SelectedIndex = i
                        End If
                    Next
                    If cboVerifiedEmails.SelectedIndex < 0 AndAlso cboVerifiedEmails.Items.Count > 0 Then cboVerifiedEmails.SelectedIndex = 0
                    If cboVerifiedEmails.Items.Count = 0 Then
                        iReturn = -111
                        ErrorDescription = "You must have an active Verified Email to send an email."
                    End If
                End If
            End If

            If iReturn = 0 Then
                ' The Marketing Options ask for a confirmation before and a message after the send.
                mOptionsSingleEmail = ApiOptions.GetSingleEmailSettings(sError)
                If mOptionsSingleEmail Is Nothing Then
                    iReturn = -101
                    ErrorDescription = sError
                End If
            End If
            If iReturn = 0 Then
                ReadSelection()
                mbIsSetup = True
                iReturn = myLoadPreview()
            End If

        Catch ex As Exception
            iReturn = -889
            ErrorDescription = "Unable to setup the Send Email form: " & ex.ToString
        End Try
        Return iReturn
    End Function

    Private Sub ReadSelection()
        If cboWebsites.SelectedItem IsNot Nothing Then WebsiteID = CType(cboWebsites.SelectedItem, AccListBoxItem).ItemKey
        If cboVerifiedEmails.SelectedItem IsNot Nothing Then VerifiedEmailID = CType(cboVerifiedEmails.SelectedItem, AccListBoxItem).ItemKey
    End Sub

    ''' <summary>
    ''' The preview is merged with the contact, so To shows the address the email goes to.
    ''' </summary>
    Private Function myLoadPreview() As Integer
        Dim iReturn As Integer
        Try
            Dim ws As New ApiEmailPreview
            iReturn = ws.GetEmailPreview(msDocID, WebsiteID, VerifiedEmailID, msEntryID)
            If iReturn <> 0 Then
                ErrorDescription = ws.ErrorDescription
                txtDocName.Text = ""
                txtSubject.Text = ""
                txtSendTo.Text = ""
            Else
                txtDocName.Text = ws.DocName
                txtSubject.Text = ws.Subject
                txtSendTo.Text = (ws.SentToName & " <" & ws.SentToAddress & ">").Trim
                ' The body is shown where a browser can show it. The email is merged and sent by
                ' the server, so a browser that cannot show it does not stop the send.
                If RbWebBrowser1.WriteWebBrowser2(ws.Body & NoZoomJs.NoZoomScript()) = 0 Then
                    RbWebBrowser1.DisableHyperlinks = True
                End If
            End If
        Catch ex As Exception
            iReturn = -821
            ErrorDescription = "Unable to preview the document: " & ex.ToString
        End Try
        Return iReturn
    End Function

    Private Sub cbo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboWebsites.SelectedIndexChanged, cboVerifiedEmails.SelectedIndexChanged
        If mbIsSetup = False Then Return
        ReadSelection()
        If myLoadPreview() <> 0 Then MAIN1.oaMsgBox(Me, ErrorDescription, "")
    End Sub

    Private Sub btnSend_Click(sender As Object, e As EventArgs) Handles btnSend.Click
        Dim iReturn As Integer
        Dim sError As String = ""
        Try
            ReadSelection()
            If mOptionsSingleEmail.ConfirmSendSingleEmail Then
                Using oFrm As New frmEMMessageBox
                    If oFrm.SetupForm_ConfirmSendEmail_YesNo() = 0 Then oFrm.ShowDialog(Me)
                    If oFrm.IsYes() = False Then Exit Sub
                    If oFrm.DontAsk Then
                        mOptionsSingleEmail.ConfirmSendSingleEmail = False
                        mySaveOptionsSingleEmail()
                    End If
                End Using
            End If
            Dim ws As New ApiSendSingleEmail
            iReturn = ws.SendEmail(msEntryID, VerifiedEmailID, WebsiteID, msDocID)
            If iReturn <> 0 Then
                sError = ws.ErrorDescription
            ElseIf ws.IsEmailSent Then
                mbSent = True
                msSentEmailID = ws.SentEmailID
                msSentDocumentName = ws.SentDocName
                If mOptionsSingleEmail.PromptSingleEmailSent Then
                    Using oFrm As New frmEMMessageBox
                        If oFrm.SetupForm_EmailSent_OK(ws.SentToAddress) = 0 Then oFrm.ShowDialog(Me)
                        If oFrm.DontAsk Then
                            mOptionsSingleEmail.PromptSingleEmailSent = False
                            mySaveOptionsSingleEmail()
                        End If
                    End Using
                End If
                Me.Close()
            Else
                ' The call succeeded, but the server did not send; the dialog stays open.
                iReturn = -104
                sError = "The email was not sent:" & Environment.NewLine & ws.EmailSentMessage
            End If
        Catch ex As Exception
            iReturn = -101
            sError = ex.ToString
        End Try
        If iReturn <> 0 AndAlso String.IsNullOrWhiteSpace(sError) = False Then
            MAIN1.oaMsgBox(Me, sError, "")
        End If
    End Sub

    ''' <summary>Keeps a "don't ask again" answer in the Marketing Options; a failed save only leaves them as they were.</summary>
    Private Sub mySaveOptionsSingleEmail()
        Dim oRq As New DorvaZa.Options.SingleEmailSaveRequest With {.aid = ApiCredentials.gApiAid, .sid = ApiCredentials.gApiSid, .tzid = TimeZoneInfo.Local.Id, .Settings = mOptionsSingleEmail}
        Dim oTx As New OaApiClient.Options.SingleEmailSave(ApiHttpClient.gApiHttpClient)
        oTx.DoAction(oRq)
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        mbSent = False
        Me.Close()
    End Sub

End Class
End Namespace
