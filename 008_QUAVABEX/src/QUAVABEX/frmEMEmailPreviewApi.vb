' Previews an email-marketing document as rendered for a chosen website, sending address and
' recipient contact, and sends one copy of it to that contact. SetupForDocID must be called first.
' It loads the website list, the verified-email list and the option settings from the API, fills
' the three combo boxes, and rebuilds the Send To list from the recent contact IDs held in
' Preview_MRUEidList. It then sets mbIsSetup and renders the first preview. After that, combo
' changes and the Search button go through myLoadBrowser, which fetches and displays the preview
' and moves the contact to the front of the recent list. mySendTo sends the email and closes the
' form on success.
Imports System.Windows.Forms.ComboBox
Imports DorvaZa

Imports tContact = DorvaZa.Contact
Imports tContactItem = OaApiModels.ContactItem
Imports tOptions = DorvaZa.Options
Imports tEVerifiedEmail = DorvaZa.EVerifiedEmail
Imports tEWebsite = DorvaZa.EWebsite
Imports QUAVABEX.ApiEmailService


Namespace QUAVABEX
Public Class frmEMEmailPreviewApi


    '===================================================================================================
#Region "Properties and Variables"

    ''' <summary>
    ''' Last error text, set by myLoadBrowser, mySaveOptionsSingleEmail and SetupForDocID; event
    ''' handlers show it in a message box when one of these returns nonzero.
    ''' </summary>
    Private msErrorDescription As String
    ''' <summary>
    ''' Permission passed into SetupForDocID; mySendTo refuses to send with code -104 while this is
    ''' False.
    ''' </summary>
    Private mbUserCanDoSend As Boolean
    ''' <summary>
    ''' Document ID given to SetupForDocID and passed unchanged to both the preview and the send
    ''' calls.
    ''' </summary>
    Private msDocID As String

    ''' <summary>
    ''' Never returns Nothing: a null backing field is turned into "" on first read.
    ''' </summary>
    Public ReadOnly Property ErrorDescription As String
        Get
            If msErrorDescription Is Nothing Then msErrorDescription = ""
            Return msErrorDescription
        End Get
    End Property

#End Region
    '===================================================================================================
#Region "Previewing Subscreen"


    ''' <summary>
    ''' Single-email settings loaded by SetupForDocID. mySendTo reads its two prompt flags, clears
    ''' them when the user ticks DontAsk, then saves the whole object back through
    ''' mySaveOptionsSingleEmail.
    ''' </summary>
    Private mOptionsSingleEmail As tOptions.SingleEmailSettingsEx

    'Email preview data
    Private msPreview_WebsiteID As String
    ''' <summary>
    ''' Nothing or whitespace-only IDs are stored and returned as "", so comparisons against combo
    ''' ItemKey values never meet Nothing.
    ''' </summary>
    Public Property Preview_WebsiteID As String
        Get
            If String.IsNullOrWhiteSpace(msPreview_WebsiteID) Then msPreview_WebsiteID = ""
            Return msPreview_WebsiteID
        End Get
        Set(value As String)
            If String.IsNullOrWhiteSpace(value) Then
                msPreview_WebsiteID = ""
            Else
                msPreview_WebsiteID = value
            End If
        End Set
    End Property

    Private msPreview_VerifiedEmailID As String
    ''' <summary>
    ''' Same normalisation as Preview_WebsiteID: Nothing or whitespace becomes "".
    ''' </summary>
    Public Property Preview_VerifiedEmailID As String
        Get
            If String.IsNullOrWhiteSpace(msPreview_VerifiedEmailID) Then msPreview_VerifiedEmailID = ""
            Return msPreview_VerifiedEmailID
        End Get
        Set(value As String)
            If String.IsNullOrWhiteSpace(value) Then
                msPreview_VerifiedEmailID = ""
            Else
                msPreview_VerifiedEmailID = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Number of valid slots in msPreview_MRUEidList. This count, not the array length, bounds
    ''' every loop, so setting it to zero empties the list without touching the array.
    ''' </summary>
    Private miPreview_MRUEidCount As Int32
    Private msPreview_MRUEidList() As String
    ''' <summary>
    ''' Exposes the recent contact IDs as one tab-separated string that a caller can read and later
    ''' restore. The getter joins the first miPreview_MRUEidCount entries with tabs and skips
    ''' blanks, so IDs A, blank, B give "A&lt;tab&gt;B". The setter splits on tab and counts every
    ''' piece, so "A&lt;tab&gt;&lt;tab&gt;B" gives a count of 3 with an empty middle entry that the
    ''' getter skips. It must be set before SetupForDocID for the Send To list to be rebuilt from
    ''' it.
    ''' </summary>
    Public Property Preview_MRUEidList() As String
        Get
            Dim sTemp As String = ""
            ' Any exception during the join is swallowed, and the text built so far is returned.
            Try
                If miPreview_MRUEidCount > 0 Then
                    For i1 As Int32 = 0 To miPreview_MRUEidCount - 1
                        If Not String.IsNullOrWhiteSpace(msPreview_MRUEidList(i1)) Then
                            If sTemp.Length = 0 Then
                                sTemp = msPreview_MRUEidList(i1)
                            Else
                                sTemp &= vbTab & msPreview_MRUEidList(i1)
                            End If
                        End If
                    Next
                End If
            Catch
            End Try
            Return sTemp
        End Get
        Set(value As String)
            ' The count is reset first, so assigning Nothing or whitespace empties the list; the
            ' old array stays allocated but is ignored.
            miPreview_MRUEidCount = 0
            If Not String.IsNullOrWhiteSpace(value) Then
                msPreview_MRUEidList = value.Split(vbTab.ToCharArray)
                miPreview_MRUEidCount = msPreview_MRUEidList.GetUpperBound(0) + 1
            End If
        End Set
    End Property


    ''' <summary>
    ''' Stays False until SetupForDocID has filled the combos. myLoadBrowser and the website and
    ''' email handlers do nothing before then, so the SelectedIndexChanged events raised while setup
    ''' fills and selects items trigger no previews.
    ''' </summary>
    Private mbIsSetup As Boolean
    ''' <summary>
    ''' Contact ID of the preview currently shown. myLoadBrowser skips the fetch when asked for it
    ''' again without a forced reload, and the website and email handlers reuse it to re-render for
    ''' the same contact.
    ''' </summary>
    Private msLoadedEntryID As String
    ''' <summary>
    ''' Raw body of the last successful preview, without the no-zoom script; btnHtml_Click shows it.
    ''' </summary>
    Private msHtml As String

    ''' <summary>
    ''' Returns 0 on success or when skipped; otherwise it returns an error code and sets
    ''' msErrorDescription. A valid GUID entry ID is passed to the preview API as the contact. Any
    ''' other value, such as "" when Send To is empty, requests the preview with an empty contact
    ''' ID. On success it fills the doc name, subject and browser and records the contact in the
    ''' recent list. On API failure it blanks all three.
    ''' </summary>
    Private Function myLoadBrowser(sEntryID As String, Optional bForceReload As Boolean = False) As Int32
        Dim iReturn As Int32
        Try

            msErrorDescription = ""
            If mbIsSetup = False Then Return 0

            ' VB string "=" treats Nothing as "", so a first unforced call with "" would be
            ' skipped. SetupForDocID always passes bForceReload True, so its first load runs.
            If sEntryID = msLoadedEntryID And bForceReload = False Then Return 0

            '--- Load the preview (entryid = EID of the file, SharedEntry has EID of Verified Email) ---
            Dim sDocName, sSubject, sBody As String
            sDocName = "" : sSubject = "" : sBody = ""
            Dim ws As ApiEmailPreview
            ws = New ApiEmailPreview
            ' Only an ID that passes the GUID check (with the "B" argument) is forwarded; anything
            ' else becomes an empty contact ID.
            If AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") = True Then
                iReturn = ws.GetEmailPreview(msDocID, Preview_WebsiteID, Preview_VerifiedEmailID, sEntryID)
            Else
                iReturn = ws.GetEmailPreview(msDocID, Preview_WebsiteID, Preview_VerifiedEmailID, "")
            End If

            If iReturn <> 0 Then
                msErrorDescription = ws.ErrorDescription
            Else
                sDocName = ws.DocName
                sSubject = ws.Subject
                sBody = ws.Body
            End If
            ws = Nothing

            If iReturn = 0 Then
                ' Recorded only after a successful fetch, so a failed load keeps the previous ID
                ' and a later request for the same new ID is not skipped.
                msLoadedEntryID = sEntryID
                Me.txtDocName.Text = sDocName
                Me.txtSubject.Text = sSubject
                ' Each successful preview moves this contact to the head of the recent list;
                ' myAddToEidList ignores an empty or invalid ID.
                myAddToEidList(msLoadedEntryID)

                'disable zoom
                Dim sJsNoZoom As String = NoZoomJs.NoZoomScript()
                ' msHtml keeps the body as received, before the script is appended on the next
                ' line.
                msHtml = sBody
                ' A browser write failure still leaves the doc name, subject and msLoadedEntryID
                ' updated. An unforced retry for the same contact is therefore skipped.
                iReturn = Me.RbWebBrowser1.WriteWebBrowser2(sBody & sJsNoZoom)

                If iReturn <> 0 Then
                    msErrorDescription = Me.RbWebBrowser1.ErrorDescription
                Else
                    ' Links are turned off only after a successful write.
                    Me.RbWebBrowser1.DisableHyperlinks = True
                End If
            Else
                ' On API failure the fields and browser are blanked; the result of the blank write
                ' is not checked.
                Me.txtDocName.Text = ""
                Me.txtSubject.Text = ""
                Me.RbWebBrowser1.WriteWebBrowser2("")
            End If

        Catch ex As Exception
            ' Any exception gives -821 with the full exception text.
            iReturn = -821
            msErrorDescription = "Unable to preview the document: " & ex.ToString
        End Try

        Return iReturn
    End Function

    ''' <summary>
    ''' Stores the chosen website and forces a re-render for the contact already shown, because an
    ''' unforced call with the same entry ID would be skipped.
    ''' </summary>
    Private Sub cboWebsites_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboWebsites.SelectedIndexChanged
        If mbIsSetup = False Then Return
        If Me.cboWebsites.SelectedItem Is Nothing Then Return

        ' ItemKey holds the WebsiteID that SetupForDocID placed in each item.
        Me.Preview_WebsiteID = CType(Me.cboWebsites.SelectedItem, AccListBoxItem).ItemKey
        If myLoadBrowser(msLoadedEntryID, True) <> 0 Then
            oaMsgBox(Me, msErrorDescription, "")
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the website handler, for the sending address: store the VerifiedEmailID,
    ''' then force a reload for the current contact.
    ''' </summary>
    Private Sub cboVerifiedEmails_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboVerifiedEmails.SelectedIndexChanged
        If mbIsSetup = False Then Return
        If Me.cboVerifiedEmails.SelectedItem Is Nothing Then Return

        Me.Preview_VerifiedEmailID = CType(Me.cboVerifiedEmails.SelectedItem, AccListBoxItem).ItemKey
        If myLoadBrowser(msLoadedEntryID, True) <> 0 Then
            oaMsgBox(Me, msErrorDescription, "")
        End If
    End Sub

    ''' <summary>
    ''' Opens the contact finder and either selects the chosen contact if it is already listed in
    ''' Send To, or looks up its default email and adds it. The selection change fires
    ''' cboSendTo_SelectedIndexChanged, which loads the preview. Errors are shown once, in Finally.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Dim iReturn As Int32
        Dim sError As String = ""
        Try

            'make sure not already the max # of contacts
            Dim bGoAhead As Boolean = True
            ' Warns once the recent list holds four IDs, because myAddToEidList keeps at most
            ' four. Declining ends the search with iReturn still 0, so no message appears.
            If miPreview_MRUEidCount >= 4 Then
                If Not oaMsgBoxYesNo(Me, "The 'Send To' list is limited to 4 contacts. Only the most recently used 4 will be saved. Continue anyway?", "", False, False) Then
                    bGoAhead = False
                End If
            End If
            If bGoAhead = True Then

                '--- Find a contact ---
                Dim sEntryToSelect As String = Nothing
                Using oFrm As New frmFindContactNet
                    With oFrm
                        ' With an empty Send To list, the finder is prefilled with the current
                        ' user's first and last name; otherwise it opens blank.
                        If Me.cboSendTo.Items.Count > 0 Then
                            iReturn = .SetupForm("", "", "", False)
                        Else
                            iReturn = .SetupForm(AccLogin4.gCurrentUser.UserFirstName, AccLogin4.gCurrentUser.UserLastName, "", False)
                        End If

                        If iReturn = 0 Then
                            .ShowDialog(Me)
                            sEntryToSelect = .SelectedEntryID
                        Else
                            sError = .ErrorDescription
                        End If
                    End With
                End Using
                ' Cancelling the finder leaves sEntryToSelect without a valid GUID, so nothing is
                ' added and no message is shown.
                If AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryToSelect, "B") = True Then
                    '--- make sure not already in list ---
                    Dim iPos As Int32 = -1
                    ' This match on ItemKey is exact and case-sensitive, unlike the
                    ' case-insensitive match in myAddToEidList.
                    For i1 = 0 To Me.cboSendTo.Items.Count - 1
                        If CType(Me.cboSendTo.Items(i1), AccListBoxItem).ItemKey = sEntryToSelect Then
                            iPos = i1
                            Exit For
                        End If
                    Next

                    If iPos >= 0 Then
                        Me.cboSendTo.SelectedIndex = iPos
                    Else
                        '--- Get the email address ---
                        Dim moContact As tContact.EditGetResult = ApiContactItem.GetContactEmails(sEntryToSelect, sError, False)
                        If moContact Is Nothing Then
                            iReturn = -101
                        ElseIf moContact.PermissionDenied Then
                            iReturn = -102
                            sError = "The contact is deleted, not found, or you do not have access to it."
                        Else
                            Dim sEmail As String = ApiContactEmailItem.DefaultEmailAddress(moContact.Emails)
                            If String.IsNullOrWhiteSpace(sEmail) Then
                                iReturn = -101
                                sError = "The selected contact does not have a default email address."
                            Else
                                Dim sFullName As String = ApiContactNameItem.FormatFirstLastOrCompany(moContact.Name)
                                sFullName &= " <" & sEmail & ">"
                                sFullName = sFullName.Trim()
                                '--- Add it to the combobox and select it ---
                                Me.cboSendTo.Items.Add(New AccListBoxItem(sFullName, sEntryToSelect))
                                ' Selecting the new last item raises SelectedIndexChanged, which
                                ' previews it and adds it to the recent list.
                                Me.cboSendTo.SelectedIndex = Me.cboSendTo.Items.Count - 1
                            End If
                        End If
                    End If
                End If
            End If


        Catch ex As Exception
            iReturn = -101
            sError = "Unable to search:" & Environment.NewLine & ex.ToString
        Finally
            ' A message is shown only for a nonzero code, so a declined limit warning or a
            ' cancelled finder stays silent.
            If iReturn <> 0 Then
                oaMsgBox(Me, sError, "")
            End If
        End Try
    End Sub

    Private Sub btnSend_Click(sender As Object, e As EventArgs) Handles btnSend.Click
        mySendTo()
    End Sub

    ''' <summary>
    ''' Validates the selected contact and the send permission, optionally asks for confirmation,
    ''' then sends. It optionally shows a sent notice and closes the form once the server reports
    ''' the email sent. Returns 0 on success and also when the user answers No, in which case
    ''' nothing is sent.
    ''' </summary>
    Private Function mySendTo() As Int32
        Dim iReturn As Int32
        Dim sError As String = ""
        Try

            Dim bMoveAhead As Boolean = True

            '--- get the entry ID of the selected contact ---
            Dim sEntryID As String = ""
            If Me.cboSendTo.SelectedItem IsNot Nothing Then
                sEntryID = CType(Me.cboSendTo.SelectedItem, AccListBoxItem).ItemKey
            End If

            ' The contact check comes first, so a missing contact gives -102 even for a user
            ' without send permission.
            If AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") = False Then
                iReturn = -102
                sError = "You must select a valid contact to send the email."
            ElseIf mbUserCanDoSend = False Then
                iReturn = -104
                sError = "You do not have permission to send the selected email." & Environment.NewLine & Environment.NewLine & _
                    "Use the 'Properties' button on the Email Document Console and contact the document's owner." & Environment.NewLine & _
                    "The owner can give you the appropriate rights."
            End If

            If iReturn = 0 Then
                '--- Prompt to send ---
                If bMoveAhead = True AndAlso mOptionsSingleEmail.ConfirmSendSingleEmail = True Then
                    Using oFrm As New frmEMMessageBox
                        With oFrm
                            iReturn = .SetupForm_ConfirmSendEmail_YesNo()
                            If iReturn <> 0 Then
                                sError = .ErrorDescription
                            Else
                                .ShowDialog(Me)
                                bMoveAhead = .IsYes()

                                ' DontAsk is saved only together with a Yes; ticked with No, the
                                ' prompt stays on. The save result is not checked here.
                                If .DontAsk Then
                                    'Save the "DontAsk" option
                                    If bMoveAhead Then
                                        mOptionsSingleEmail.ConfirmSendSingleEmail = False
                                        mySaveOptionsSingleEmail()
                                    End If
                                End If
                            End If
                        End With
                    End Using
                End If
            End If

            Dim bIsSent As Boolean
            bIsSent = False
            If iReturn = 0 Then
                '--- Do it ---
                If bMoveAhead = True Then

                    Dim ws As New ApiEmailService.ApiSendSingleEmail
                    With ws
                        ' Argument order differs from GetEmailPreview: contact first, then
                        ' verified email, website and document.
                        iReturn = .SendTestEmail(sEntryID, Me.Preview_VerifiedEmailID, Me.Preview_WebsiteID, msDocID)

                        If iReturn <> 0 Then
                            sError = .ErrorDescription
                        ' A zero return with IsEmailSent False is turned into -104 carrying the
                        ' server's EmailSentMessage.
                        ElseIf .IsEmailSent = True Then
                            bIsSent = True

                            ' If the sent notice fails to set up, iReturn becomes nonzero and its
                            ' error is shown, but bIsSent is already True, so the form still
                            ' closes.
                            If mOptionsSingleEmail.PromptSingleEmailSent = True Then
                                Using oFrm As New frmEMMessageBox
                                With oFrm
                                    iReturn = .SetupForm_EmailSent_OK(ws.SentToAddress)
                                    If iReturn <> 0 Then
                                        sError = .ErrorDescription
                                    Else
                                        .ShowDialog(Me)
                                        If .DontAsk = True Then
                                            mOptionsSingleEmail.PromptSingleEmailSent = False
                                            mySaveOptionsSingleEmail()
                                        End If
                                    End If
                                End With
                                End Using
                            End If

                        Else
                            iReturn = -104
                            sError = "The email was not sent:" & Environment.NewLine & .EmailSentMessage
                        End If
                    End With
                End If
            End If

            ' Closing depends only on the server's sent flag, not on the later notice dialog.
            If bIsSent = True Then
                Me.Close()
            End If

        Catch ex As Exception
            iReturn = -101
            sError = ex.ToString
        Finally
            ' Needs both a nonzero code and non-empty text, so an error code with an empty message
            ' shows nothing.
            If iReturn <> 0 And String.IsNullOrWhiteSpace(sError) = False Then
                oaMsgBox(Me, sError, "")
            End If
        End Try
        Return iReturn
    End Function

    ''' <summary>
    ''' Posts the whole mOptionsSingleEmail with the global API credentials and the local time-zone
    ''' ID. Returns 0, -1001 on HTTP failure, -1002 on permission denied or -654 on exception,
    ''' setting msErrorDescription for each. Both callers ignore the result.
    ''' </summary>
    Private Function mySaveOptionsSingleEmail() As Int32
        Dim iReturn As Int32
        Try
            Dim oRq As New tOptions.SingleEmailSaveRequest
            oRq.aid = ApiCredentials.gApiAid
            oRq.sid = ApiCredentials.gApiSid
            oRq.tzid = TimeZoneInfo.Local.Id
            oRq.Settings = mOptionsSingleEmail

            Dim moTx As New OaApiClient.Options.SingleEmailSave(ApiHttpClient.gApiHttpClient)
            ' A nonzero DoAction means the request failed, so HttpError is read; ResultObject is
            ' read only after success.
            If moTx.DoAction(oRq) <> 0 Then
                msErrorDescription = "Unable to save the Single Email Settings." & Environment.NewLine & Environment.NewLine & _
                    moTx.HttpError.Message
                iReturn = -1001

            ElseIf moTx.ResultObject.PermissionDenied Then
                msErrorDescription = "Unable to save the Single Email Settings." & Environment.NewLine & Environment.NewLine & _
                    "Permission denied"
                iReturn = -1002
            End If

        Catch ex As Exception
            msErrorDescription = "Error in mySaveOptionsSingleEMail:" & ex.ToString()
            iReturn = -654
        End Try

        Return iReturn
    End Function
    '===================================================================================================
    Private Sub btnOptions_Click(sender As Object, e As EventArgs) Handles btnOptions.Click
        ' Only shows the options dialog; mOptionsSingleEmail keeps the values loaded by
        ' SetupForDocID.
        Try
            Dim iReturn As Int32
            Dim sError As String = ""
            Using oFrm As New frmEMSendEmailOptionsApi
                iReturn = oFrm.SetupForm()
                If iReturn = 0 Then
                    oFrm.ShowDialog(Me)
                Else
                    sError = oFrm.ErrorDescription
                End If
            End Using

            If iReturn <> 0 Then
                oaMsgBox(Me, sError, "")
            End If

        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
        End Try
    End Sub

    ''' <summary>
    ''' Has no mbIsSetup check of its own and relies on myLoadBrowser returning 0 before setup.
    ''' Passes False, so reselecting the contact already shown does not refetch. Exceptions are
    ''' swallowed silently.
    ''' </summary>
    Private Sub cboSendTo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSendTo.SelectedIndexChanged
        Try
            Dim sEntryID As String = ""
            If Me.cboSendTo.SelectedItem IsNot Nothing Then
                sEntryID = CType(Me.cboSendTo.SelectedItem, AccListBoxItem).ItemKey
            End If

            If myLoadBrowser(sEntryID, False) <> 0 Then
                oaMsgBox(Me, msErrorDescription, "")
            End If

        Catch ex As Exception

        End Try
    End Sub
    '===================================================================================================
    Private Sub myAddToEidList(sEntryID As String)
        ' Moves sEntryID to the front of the recent list, drops case-insensitive duplicates and
        ' keeps at most four IDs. For example, A,B,C,D plus E gives E,A,B,C, and A,B,C plus c
        ' gives c,A,B. Invalid IDs are ignored.
        Try
            If AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") = True Then
                If msPreview_MRUEidList Is Nothing Or miPreview_MRUEidCount <= 0 Then
                    ReDim msPreview_MRUEidList(0)
                    msPreview_MRUEidList(0) = sEntryID
                    miPreview_MRUEidCount = 1
                Else
                    ' Sized count+1 so the new ID plus every existing one fits when none match.
                    Dim sTemp((miPreview_MRUEidCount + 1) - 1) As String
                    Dim i2 As Int32 = 0
                    sTemp(i2) = sEntryID
                    i2 += 1
                    For i1 As Int32 = 0 To miPreview_MRUEidCount - 1
                        If sEntryID.ToUpper <> msPreview_MRUEidList(i1).ToUpper Then
                            sTemp(i2) = msPreview_MRUEidList(i1)
                            i2 += 1
                            ' Stops once four IDs are collected, dropping the oldest.
                            If i2 = 4 Then Exit For
                        End If
                    Next

                    ' The array is shrunk to exactly i2 entries and the count is set to match.
                    ReDim msPreview_MRUEidList(i2 - 1)
                    For i1 As Int32 = 0 To i2 - 1
                        msPreview_MRUEidList(i1) = sTemp(i1)
                    Next
                    miPreview_MRUEidCount = i2
                End If
            End If

        Catch
        End Try
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        Try
            If Me.cboSendTo.Items.Count = 0 Then Return
            If oaMsgBoxYesNo(Me, "Are you sure you want to clear your 'Send To' list?", "", False, False) = True Then
                ' Only the count is reset; the getter then returns "", and myAddToEidList
                ' allocates a new array when the count is zero.
                miPreview_MRUEidCount = 0
                Me.cboSendTo.Items.Clear()
            End If
        Catch
        End Try

    End Sub

    Private Sub frmEMEmailPreview_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing


    End Sub

    Private Sub frmEMEmailPreview_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Places the form 30 pixels below the top of the working area and makes it 60 pixels
            ' shorter, leaving a 30-pixel margin at the bottom.
            Me.Top = My.Computer.Screen.WorkingArea.Location.Y + 30
            Me.Height = My.Computer.Screen.WorkingArea.Size.Height - 60
        Catch
        End Try
    End Sub

    Private uOptionsEM As Object

    ''' <summary>
    ''' Shows the raw HTML of the last successful preview. Nothing is shown before one has loaded,
    ''' and SetupForDocID makes the button visible only for the QUAVABEX user type.
    ''' </summary>
    Private Sub btnHtml_Click(sender As Object, e As EventArgs) Handles btnHtml.Click
        If Not String.IsNullOrEmpty(msHtml) Then
            modMsgBox.ShowMsgBox(Me, msHtml, Nothing, False, False)
        End If
    End Sub


    ''' <summary>
    ''' Must run before the form is shown. Each API step runs only if the previous ones succeeded,
    ''' and msErrorDescription keeps the first failure. Returns 0 or an error code, with the first
    ''' preview already rendered on success.
    ''' </summary>
    Public Function SetupForDocID(sDocID As String, bUserCanDoSend As Boolean) As Int32
        Dim iReturn As Int32

        Try
            msErrorDescription = ""

            Me.Icon = My.Resources.ico101
            ' Cleared so the combo events raised while refilling do not fetch previews.
            mbIsSetup = False

            '--- Carry over vars ---
            msDocID = sDocID
            mbUserCanDoSend = bUserCanDoSend
            Me.btnHtml.Visible = AccLogin4.gCurrentUser.IsUserType_QUAVABEX()

            '------------------------------------------------------------------------------------
            '--- get document item ---
            Dim SortedWebsites As List(Of tEWebsite.ListItem) = Nothing
            ' iReturn starts at 0, so this step always runs; the check keeps the chain uniform, so
            ' any failed step skips all later ones.
            If iReturn = 0 Then
                SortedWebsites = ApiEWebsiteList.GetWebsiteListAccessSendAsList(msErrorDescription)
                If SortedWebsites Is Nothing Then
                    iReturn = -101
                End If
            End If

            '--- get the email list from the server ---
            Dim SortedEmails As List(Of tEVerifiedEmail.ListItem) = Nothing
            If iReturn = 0 Then
                SortedEmails = ApiEVerifiedEmailList.GetVerifiedEmailListAccessSendAsList(msErrorDescription)
                If SortedEmails Is Nothing Then
                    iReturn = -101
                End If
            End If

            '--- get email marketing opts so we know how to build the ContactName() ---
            Dim uOptionsEM As tOptions.EmailMarketingSettingsEx = Nothing
            ' Held in a local that is used only to format contact names when Send To is rebuilt
            ' below.
            If iReturn = 0 Then
                uOptionsEM = ApiOptions.GetEmailMarketingSettings(msErrorDescription)
                If uOptionsEM Is Nothing Then
                    iReturn = -101
                End If
            End If

            '--- single email options ---
            If iReturn = 0 Then
                mOptionsSingleEmail = ApiOptions.GetSingleEmailSettings(msErrorDescription)
                If mOptionsSingleEmail Is Nothing Then
                    iReturn = -101
                End If
            End If


            '--- Fill websites list ---------------------------------------------
            If iReturn = 0 Then
                With Me.cboWebsites.Items
                    .Clear()

                    Dim iPos As Int32 = 0
                    Dim uItem As tEWebsite.ListItem
                    ' iPos counts hidden sites as well, so the number stored in an item is its
                    ' index in the full list, not in the combo. With the second site hidden, the
                    ' third is stored as 2 at combo position 1.
                    For Each uItem In SortedWebsites
                        If uItem.IsHidden = False Then
                            .Add(New AccListBoxItem(uItem.Name, iPos, uItem.WebsiteID))
                        End If
                        iPos += 1
                    Next

                    'Select the Preview_WebsiteID
                    Dim iCount As Int32 = .Count - 1
                    If iCount >= 0 Then
                        For i1 As Int32 = 0 To iCount
                            ' Preselects the website matching a Preview_WebsiteID set before
                            ' setup; otherwise it falls back to the first item.
                            If CType(.Item(i1), AccListBoxItem).ItemKey = Me.Preview_WebsiteID Then
                                Me.cboWebsites.SelectedItem = .Item(i1)
                                Exit For
                            End If
                        Next
                        If Me.cboWebsites.SelectedItem Is Nothing Then
                            'didn't find it, just select the first item
                            Me.cboWebsites.SelectedIndex = 0
                        End If
                    End If
                End With
                ' Preview_WebsiteID then matches the actual selection; it is "" only when no
                ' website is visible.
                If Me.cboWebsites.SelectedItem Is Nothing Then
                    Me.Preview_WebsiteID = ""
                Else
                    Me.Preview_WebsiteID = CType(Me.cboWebsites.SelectedItem, AccListBoxItem).ItemKey
                End If
            End If

            '--- Fill email list --------------------------------------------------
            If iReturn = 0 Then
                With Me.cboVerifiedEmails.Items
                    .Clear()
                    Dim iPos As Int32 = 0
                    For Each uItem As tEVerifiedEmail.ListItem In SortedEmails
                        '--- only add verified and unhidden emails ---
                        If uItem.IsVerified = True Then
                            If uItem.IsHidden = False Then
                                .Add(New AccListBoxItem(ApiEVerifiedEmailList.FormatFull(uItem, True), iPos, uItem.VerifiedEmailID))
                            End If
                        End If
                        iPos += 1
                    Next

                    'Select the Preview_VerifiedEmailID
                    Dim iCount As Int32 = .Count - 1
                    If iCount >= 0 Then
                        For i1 As Int32 = 0 To iCount
                            If CType(.Item(i1), AccListBoxItem).ItemKey = Me.Preview_VerifiedEmailID Then
                                Me.cboVerifiedEmails.SelectedItem = .Item(i1)
                                Exit For
                            End If
                        Next
                        If Me.cboVerifiedEmails.SelectedItem Is Nothing Then
                            'didn't find it, just select the first item
                            Me.cboVerifiedEmails.SelectedIndex = 0
                        End If
                    End If
                End With
                If Me.cboVerifiedEmails.SelectedItem Is Nothing Then
                    Me.Preview_VerifiedEmailID = ""
                Else
                    Me.Preview_VerifiedEmailID = CType(Me.cboVerifiedEmails.SelectedItem, AccListBoxItem).ItemKey
                End If
            End If

            ' Empty lists count as errors only after both lists are filled, with websites checked
            ' before emails.
            If iReturn = 0 AndAlso Me.cboWebsites.Items.Count = 0 Then
                msErrorDescription = "You must have an active email marketing website to preview a document."
                iReturn = -111
            End If
            If iReturn = 0 AndAlso Me.cboVerifiedEmails.Items.Count = 0 Then
                msErrorDescription = "You must have an active Verified Email to preview a document."
                iReturn = -111
            End If

            If iReturn = 0 Then
                Me.cboSendTo.Items.Clear()
                ' Rebuilds Send To from the recent IDs in order. Contacts that fail lookup, are
                ' denied or have no default email are skipped, but their IDs stay in the recent
                ' list. Selecting each added item triggers no preview, since mbIsSetup is still
                ' False.
                If Me.msPreview_MRUEidList IsNot Nothing AndAlso Me.miPreview_MRUEidCount > 0 Then
                    '--- load the combobox with contacts from preview list ---
                    '--- not validating that they're in the dropdown or anything---
                    For i1 As Int32 = 0 To Me.miPreview_MRUEidCount - 1
                        Dim moContact As tContact.EditGetResult = Nothing
                        Dim sError As String = ""
                        moContact = ApiContactItem.GetContactEmails(Me.msPreview_MRUEidList(i1), sError, False)
                        If moContact IsNot Nothing Then
                            If moContact.PermissionDenied = False Then
                                Dim sEmail As String = ApiContactEmailItem.DefaultEmailAddress(moContact.Emails)
                                If String.IsNullOrWhiteSpace(sEmail) = False Then
                                    ' Names here follow the email-marketing ContactName settings
                                    ' rather than the format used by btnSearch_Click.
                                    Dim sFullName As String = uOptionsEM.ContactName(moContact.Name.Title, moContact.Name.First, moContact.Name.Last, moContact.Name.Company)
                                    sFullName &= " <" & sEmail & ">"
                                    sFullName = sFullName.Trim()
                                    '--- Add it to the combobox and select it ---
                                    Me.cboSendTo.Items.Add(New AccListBoxItem(sFullName, Me.msPreview_MRUEidList(i1)))
                                    Me.cboSendTo.SelectedIndex = Me.cboSendTo.Items.Count - 1
                                End If
                            End If
                        End If
                    Next i1 'next contact on preview list
                End If

                If Me.cboSendTo.Items.Count > 0 Then
                    ' The first, most recent contact ends up selected.
                    Me.cboSendTo.SelectedItem = Me.cboSendTo.Items(0)
                End If

            End If

            '------------------------------------------------------------------------------------
            mbIsSetup = True

            ' mbIsSetup has just been set True even after a failure, so later combo events will
            ' try previews. On success, the first preview is forced for the selected contact, or
            ' with an empty contact ID when Send To is empty.
            If iReturn = 0 Then
                Dim sEid As String = ""
                If Me.cboSendTo.SelectedItem IsNot Nothing Then
                    sEid = CType(Me.cboSendTo.SelectedItem, AccListBoxItem).ItemKey
                End If
                iReturn = myLoadBrowser(sEid, True)
            End If
        Catch ex As Exception
            ' Any exception gives -889 with the full exception text.
            iReturn = -889
            msErrorDescription = "Unable to setup the Email Preview: " & ex.ToString
        End Try

        Return iReturn
    End Function


#End Region
    '===================================================================================================

End Class
End Namespace
