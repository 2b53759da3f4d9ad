' Runs the contact-email commands of the main form. These commands send a marketing email and log
' it through the API, open the configured mail client for the active contact or for every contact
' in the search result, and choose the mail client setting. The chosen mailto item is read through
' GetMailtoItem and saved through SetMailtoItemID, which keep its ID in
' gPBUserSettings.MailtoItemID and fall back to the default item. Each public command turns the
' busy state on first and restores the previous state at the end. Contact-log entries are added
' through the API only after the mail client is launched, and only when log text was entered.
Option Strict On
Option Explicit On
Option Infer On

Imports OaApiClient.ContactLog
Imports OaApiClient.Pipeline
Imports DorvaZa
Imports DorvaZa.ContactLog
Imports DorvaZa.Pipeline

Namespace QUAVABEX
Module DbMainModEmailSend

    ''' <summary>
    ''' Sends a marketing email for the active entry and logs it with LogSentEmail3, but only when
    ''' SendEmail returns 0 and Sent is True. Any exception is shown in a message box. The Finally
    ''' block restores the busy state even after the early Exit Sub for an invalid or null GUID.
    ''' </summary>
    Public Sub myContactSendMarketingEmail(mainform As DbmainFrm)
        Dim bPrevBusy As Boolean

        Try
            ' The earlier busy state is kept so that gBusyOff can restore it rather than simply
            ' switch it off.
            bPrevBusy = gbBusyOn()

            Dim sEntryID As String
            sEntryID = mainform.SRDisplay.ActiveEntryID()
            If Not IsValidGuidAndNotNullGuid(sEntryID) Then Exit Sub

            Dim sendEmail As New AccEMEmail_SendSingle
            If sendEmail.SendEmail(mainform, sEntryID, "") = 0 Then
                If sendEmail.Sent Then
                    Dim sLogError As String = ""
                    ' A failed log does not undo the send. The user sees sLogError, or a generic
                    ' text when the log call left it empty.
                    If Not LogSentEmail3(sendEmail.SentEmailID, sLogError) Then
                        oaMsgBox(mainform, If(String.IsNullOrEmpty(sLogError), "Unable to log the sent email.", sLogError))
                    End If
                End If
            End If

        Catch ex As Exception
            oaMsgBox(mainform, ex.ToString)
        Finally
            gBusyOff(bPrevBusy)
        End Try
    End Sub

    ''' <summary>
    ''' Asks the API to log the sent email with CurrentUserOnly set to False, and returns IsLogged.
    ''' A non-zero DoAction result is raised as an exception, so the Catch puts its full text into
    ''' sError. A permission denial sets its own message. A False result with sError untouched means
    ''' the API answered but did not log the email.
    ''' </summary>
    Private Function LogSentEmail3(sSentEmailID As String,
                                   Optional ByRef sError As String = Nothing) As Boolean
        Try
            Dim request As New LogSentEmailRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = TimeZoneInfo.Local.Id,
                .SentEmailID = sSentEmailID,
                .CurrentUserOnly = False
            }

            Dim api As New LogSentEmail(ApiHttpClient.gApiHttpClient)
            Dim res As Integer = api.DoAction(request)

            If res <> 0 Then
                Throw New Exception(api.HttpError.Message)
            End If

            With api.ResultObject
                If .PermissionDenied Then
                    sError = "You don't have permission to log the sent email."
                    Return False
                Else
                    Return .IsLogged
                End If
            End With

        Catch ex As Exception
            sError = ex.ToString
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Shows the send-email dialog for the current search result and saves the mailto item the user
    ''' picked. It then either opens a blank message, sends to every contact through
    ''' mySendEmailToSRNew, or opens one message for the active contact and logs the dialog's text
    ''' for that entry. Any runtime error jumps through ErrHandler to cleanup, which ends the
    ''' command with no message.
    ''' </summary>
    Public Sub myContactSendEmailNew(mainform As DbmainFrm)
        Dim bPrevBusy As Boolean
        Dim frmResult As Integer

        On Error GoTo ErrHandler

        bPrevBusy = gbBusyOn()

        Dim sEntryID As String
        sEntryID = mainform.SRDisplay.ActiveEntryID
        If Not IsValidGuidAndNotNullGuid(sEntryID) Then GoTo cleanup

        Dim bOK As Boolean
        Dim bNoContact As Boolean
        Dim bAllContacts As Boolean
        Dim iSendType As Integer
        Dim sLogText As String = ""

        Using frm As New frmSendEmail
            With frm
                ' The dialog starts from the saved mailto item. If setup fails, the dialog is
                ' never shown, and frmResult blocks every step after the Using block.
                frmResult = .SetupFormForList(GetMailtoItem.ItemID, False, mainform.SRDisplay.CurrentSearchResult)
                If frmResult = ResultCodes.Success Then
                    Cursor.Current = Cursors.Default
                    .ShowDialog(mainform)
                    bOK = .bOK
                    If bOK Then
                        bNoContact = .NoContact
                        bAllContacts = .AllContacts
                        iSendType = .SendType
                        sLogText = .LogText
                        ' Saved only when the user confirms, so cancelling the dialog keeps the
                        ' previous mail client choice.
                        SetMailtoItemID(.MailToItemID)
                    End If
                Else
                    oaMsgBox(mainform, .ErrorDescription)
                End If
            End With
        End Using

        If frmResult = ResultCodes.Success Then
            If bOK Then
                If bNoContact Then

                    ' The no-contact choice opens the client with no address and writes no log.
                    myExecuteMailtoOne(mainform, "", iSendType)

                Else
                    If bAllContacts Then
                        Cursor.Current = Cursors.WaitCursor
                        mainform.Refresh()

                        ' Only a non-Success result is reported here. Missing addresses and
                        ' declined prompts are handled inside with their own messages.
                        frmResult = mySendEmailToSRNew(mainform, True, iSendType, sLogText)
                        If frmResult <> ResultCodes.Success Then
                            oaMsgBox(mainform, "Unable to send the emails.")
                        End If
                    Else
                        Dim bProceed As Boolean = True
                        Dim bUserCancelled = False
                        Dim sEmail = DbMainModContact2.GetEmailAddressNew(mainform, sEntryID, True, True, bUserCancelled)
                        ' A user cancel stops both opening the client and logging.
                        bProceed = Not bUserCancelled
                        ' sLogText won't be saved in contactlog if there are no
                        ' available emails and user "doesn't want" to open a new email w/o email
                        If bProceed AndAlso String.IsNullOrWhiteSpace(sEmail) Then
                            ' A whitespace-only address is replaced so the client gets an empty
                            ' recipient instead of blanks.
                            sEmail = ""
                            bProceed = oaMsgBoxYesNo(mainform,
                                                   "The selected contact does not have an email address." &
                                                   Environment.NewLine & "Open a new email anyway?", , False)
                        End If

                        If bProceed Then

                            myExecuteMailtoOne(mainform, sEmail, iSendType)

                            ' The log is written after the launch call, and that call swallows its
                            ' own errors. So the entry is saved even if the client did not
                            ' actually open.
                            If sLogText.Length > 0 Then
                                Dim request As New AddRequest With {
                                    .aid = ApiCredentials.gApiAid,
                                    .sid = ApiCredentials.gApiSid,
                                    .tzid = TimeZoneInfo.Local.Id,
                                    .EntryID = sEntryID,
                                    .LogType = LogTypeStandard,
                                    .Description = sLogText
                                }

                                Dim api As New Add(ApiHttpClient.gApiHttpClient)
                                Dim frmResult2 As Integer = api.DoAction(request)

                                If frmResult2 <> ResultCodes.Success Then
                                    oaMsgBox(mainform, "Error saving email log")
                                End If
                            End If

                        End If
                    End If
                End If
            End If
        End If

' This is the single exit point. Resume Next keeps the cleanup from raising an error, so the
' cursor and busy state are always reset.
cleanup:
        On Error Resume Next
        Cursor.Current = Cursors.Default
        gBusyOff(bPrevBusy)
        Exit Sub

ErrHandler:
        Resume cleanup
    End Sub

    ''' <summary>
    ''' Looks up the item for the saved ID. When that ID matches no item, or the lookup raises an
    ''' error that Resume Next skips, the result is still Nothing and the default item is used
    ''' instead.
    ''' </summary>
    Public Function GetMailtoItem() As AccPBMailtoItem
        On Error Resume Next

        Dim oMailtoItems As New AccPBMailtoItems
        GetMailtoItem = oMailtoItems.GetItemForItemID(gPBUserSettings.MailtoItemID)

        If GetMailtoItem Is Nothing Then GetMailtoItem = oMailtoItems.GetDefaultItem
    End Function

    ''' <summary>
    ''' Uses the same lookup with fallback as GetMailtoItem, so an ID that matches no item saves the
    ''' default item's ID instead.
    ''' </summary>
    Public Sub SetMailtoItemID(sItemID As String)
        On Error Resume Next

        Dim oMailtoItems As New AccPBMailtoItems
        Dim oItem As AccPBMailtoItem
        oItem = oMailtoItems.GetItemForItemID(sItemID)
        If oItem Is Nothing Then oItem = oMailtoItems.GetDefaultItem
        gPBUserSettings.MailtoItemID = oItem.ItemID
    End Sub

    ''' <summary>
    ''' Builds the mailto command from the saved item. sEmail goes in the second argument for send
    ''' type 1, the third for send type 2, and the first otherwise; mySendEmailToSRNew links types 1
    ''' and 2 to CC and BCC support. The command is either copied to the clipboard or opened through
    ''' the shell, depending on IsCopyToClipboard. All errors are skipped.
    ''' </summary>
    Public Sub myExecuteMailtoOne(mainform As DbmainFrm,
                                  sEmail As String,
                                  Optional iSendType As Integer = 0)
        On Error Resume Next

        Dim oMailtoItem As AccPBMailtoItem
        oMailtoItem = GetMailtoItem()

        Dim sMailto As String = ""
        If iSendType = 1 Then
            sMailto = oMailtoItem.MailtoCommand("", sEmail, "")
        ElseIf iSendType = 2 Then
            sMailto = oMailtoItem.MailtoCommand("", "", sEmail)
        Else
            sMailto = oMailtoItem.MailtoCommand(sEmail)
        End If
        If oMailtoItem.IsCopyToClipboard Then
            ' Clearing first means an empty command leaves the clipboard empty rather than holding
            ' older text.
            My.Computer.Clipboard.Clear()
            If Not String.IsNullOrWhiteSpace(sMailto) Then
                My.Computer.Clipboard.SetText(sMailto)
            End If
        Else
            Dim o As New clsShellExec3
            o.ShellExecuteOpen2(sMailto, "", "")
        End If
    End Sub

    ''' <summary>
    ''' Joins the default address of each search-result contact using the item's separator, copies
    ''' the list to the clipboard, and opens the mail client. It then logs sLogText against each
    ''' contact that had an address. The Fault result is set only in ErrHandler.
    ''' </summary>
    Private Function mySendEmailToSRNew(mainform As DbmainFrm,
                                        Optional bWarnOnPasteRequired As Boolean = True,
                                        Optional iSendType As Integer = 0,
                                        Optional sLogText As String = "") As Integer
        On Error GoTo ErrHandler

        Dim sError As String = ""
        Dim bCancel As Boolean
        Dim sEmails As String = ""
        Dim contactEntryIDs As New List(Of String)

        bCancel = False                         ' Not used

        ' Get the email addresses in the SR and put in CLIPBOARD
        Dim ix As Integer
        Dim ixEnd As Integer
        Dim iNoEmail As Integer

        Dim sContactEmail As String

        Dim contactEntryID As String

        Dim oMailtoItem As AccPBMailtoItem
        oMailtoItem = GetMailtoItem()
        Dim sSeparator As String
        sSeparator = oMailtoItem.Separator

        iNoEmail = 0

        ' Example: with 5 contacts where 2 have no address, iNoEmail ends at 2 and sEmails holds
        ' the other 3 addresses. With a ";" separator that would be "a;b;c".
        ixEnd = mainform.SRDisplay.ContactCount()
        If ixEnd > 0 AndAlso Not bCancel Then

            For ix = 0 To ixEnd - 1

                contactEntryID = mainform.SRDisplay.EntryID(ix)

                ' Get default Email address for each contact
                sContactEmail = DbMainModContact2.GetEmailAddressNew2(mainform, contactEntryID, False)

                If bCancel Then
                    Exit For
                End If

                If Not String.IsNullOrWhiteSpace(sContactEmail) Then
                    ' If there is an email address
                    ' accumulate the string of email addresses adding the
                    ' separator between each.
                    If sEmails.Length > 0 Then
                        sEmails &= sSeparator & sContactEmail
                    Else
                        sEmails = sContactEmail
                    End If
                    contactEntryIDs.Add(contactEntryID)
                Else
                    iNoEmail += 1
                End If
            Next ix
        End If

        If Not bCancel Then
            If iNoEmail > 0 Then
                ' When every contact lacks an address, the user is only informed. In the partial
                ' case, answering No empties sEmails, which skips the clipboard text, the launch
                ' and the logging below.
                If iNoEmail = ixEnd Then
                    sEmails = ""
                    oaMsgBox(mainform,
                             "All selected contacts do not have an email address." &
                             Environment.NewLine & "No send will be done.")
                Else
                    If Not oaMsgBoxYesNo(mainform,
                                         String.Format("{0} of {1} selected contacts do not have an email address.",
                                                       iNoEmail, ixEnd) &
                                         Environment.NewLine & "Continue with the email anyway?", , False) Then
                        sEmails = ""
                    End If
                End If
            End If
        End If

        ' If the user is cancelling or nothing to send
        ' then clear the clipboard
        If Not bCancel Then
            ' The clipboard always receives the full list, even when the mailto launch below also
            ' carries the addresses.
            My.Computer.Clipboard.Clear()
            If sEmails.Length > 0 Then
                My.Computer.Clipboard.SetText(sEmails)
            End If
        End If

        'Clear the cursor and fire up the local email client
        If Not bCancel Then

            If sEmails.Length > 0 Then
                Dim bOK As Boolean = True
                If bOK Then
                    ' A list of 2000 characters or more, or a CC or BCC send type the item does
                    ' not support, falls back to a blank message. The user is told the addresses
                    ' are on the clipboard.
                    If sEmails.Length >= 2000 Then bOK = False
                End If
                If bOK AndAlso iSendType = 1 AndAlso Not oMailtoItem.SupportsCC Then
                    bOK = False
                End If
                If bOK AndAlso iSendType = 2 AndAlso Not oMailtoItem.SupportsBCC Then
                    bOK = False
                End If

                If bOK Then
                    myExecuteMailtoOne(mainform, sEmails, iSendType)
                Else
                    If bWarnOnPasteRequired Then
                        oaMsgBox(mainform,
                                     "The email addresses are in the Windows Clipboard." & Environment.NewLine & Environment.NewLine &
                                     "Use 'Edit|Paste' to place them in the 'To', 'CC' or 'BCC' list.")
                    End If

                    ' Passing "" opens the client with no recipients, so the user pastes the list
                    ' from the clipboard.
                    myExecuteMailtoOne(mainform, "", iSendType)
                End If
            End If
        End If

        If Not bCancel Then
            If sEmails.Length > 0 Then
                ' The text is trimmed, so whitespace-only text writes no log. Each contact gets
                ' its own Add call, and a failed call shows a message without stopping the rest.
                sLogText = sLogText.Trim
                If sLogText.Length > 0 AndAlso contactEntryIDs.Count > 0 Then

                    For Each entryID As String In contactEntryIDs
                        If IsValidGuid(entryID) Then
                            ' Save the log
                            Dim request As New AddRequest With {
                                .aid = ApiCredentials.gApiAid,
                                .sid = ApiCredentials.gApiSid,
                                .tzid = TimeZoneInfo.Local.Id,
                                .EntryID = entryID,
                                .LogType = LogTypeStandard,
                                .Description = sLogText
                            }

                            Dim api As New Add(ApiHttpClient.gApiHttpClient)
                            Dim frmResult2 As Integer = api.DoAction(request)

                            If frmResult2 <> ResultCodes.Success Then
                                oaMsgBox(mainform, "Error saving email logs")
                            End If
                        End If
                    Next
                End If
            End If
        End If

cleanup:
        On Error Resume Next
        If Not String.IsNullOrWhiteSpace(sError) Then oaMsgBox(mainform, sError)

        Exit Function

ErrHandler:
        ' An error anywhere lands here, sets the Fault result and resumes at cleanup, which skips
        ' any steps not yet done, including the logging.
        mySendEmailToSRNew = ResultCodes.Fault
        Resume cleanup
    End Function

    ''' <summary>
    ''' Shows the send-email dialog in settings-only mode and saves the chosen mailto item. It
    ''' returns True only when the user confirms. Because of Resume Next, a failure moves on to the
    ''' next statement, so gBusyOff still runs.
    ''' </summary>
    Public Function myEmailClientNew(mainform As DbmainFrm) As Boolean
        On Error Resume Next
        Dim bPrevBusy As Boolean = gbBusyOn()

        Using frm As New frmSendEmail
            With frm
                ' sets up item from user setting
                If .SetupFormSettingsOnly(GetMailtoItem().ItemID) <> ResultCodes.Success Then
                    oaMsgBox(mainform, .ErrorDescription)
                Else
                    .ShowDialog(mainform)
                    If .bOK Then
                        SetMailtoItemID(.MailToItemID)
                        myEmailClientNew = True
                    End If
                    .Close()
                End If
            End With
        End Using
        gBusyOff(bPrevBusy)
    End Function

End Module
End Namespace
