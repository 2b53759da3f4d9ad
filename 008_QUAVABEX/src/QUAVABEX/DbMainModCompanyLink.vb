' Sets each contact in the Current Search Result so that its company matches the company on its
' first address, and flags the contact as company-linked. ResultsSetCompanyLink checks the
' group-change right and that the result is not empty, then shows the setup dialog and a yes/no
' confirmation. It then disables the main form and passes the result's entry IDs to
' mySetCompanyLinkForSR. That loop runs a stop/percent form and calls
' mySetCompanyLinkForContactApi once per ID, collecting the ByRef edited flag, warning and detail
' text into one summary message. The per-contact step fetches the contact, checks rights, decides
' whether an update is needed and posts it through the shared API client and credentials.
Namespace QUAVABEX
Module DbMainModCompanyLink

    ''' <summary>
    ''' Returns 0 on success, -32 for an empty Current Search Result, -54 when the dialog is
    ''' cancelled, -55 when the confirmation is declined, -99 on an unexpected error, or otherwise
    ''' the code from the batch loop. A missing permission shows a message but leaves the result at
    ''' 0.
    ''' </summary>
    Public Function ResultsSetCompanyLink(mainform As DbmainFrm) As Integer
        On Error GoTo ErrorHandler

        Dim iRetval As Integer
        Dim sError As String
        Dim bBusyOn As Boolean

        sError = ""
        ' The earlier busy state is saved so that gBusyOff at ExitHere can restore it, both after
        ' normal flow and after the error handler resumes there.
        bBusyOn = gbBusyOn()

        If Not mAccPBUserRights.gPBUserRights.Contact_GroupChange Then
            sError = "You do not have permission to use this feature." & Environment.NewLine &
                "Contact your network administrator for more information."
        Else
            If iRetval = 0 Then
                If (mainform.SRDisplay.ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current) <= 0) Then
                    iRetval = -32
                    sError = "This feature operates on the Current Search Result, which is empty."
                End If
            End If

            If (iRetval = 0) Then
                Using oForm As New frmGroupSetCompanyLinkNet
                    With oForm
                        .SetupForm()

                        'we want default cursor, etc during FORM LOAD
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        .ShowDialog(owner:=mainform)

                        ' Cancelling gives -54 and skips the confirmation; a No answer gives -55.
                        ' Either way, no contact is touched and no message is shown.
                        If (.bCancel) Then
                            iRetval = -54
                        Else
                            If (Not oaMsgBoxYesNo(owner:=mainform,
                                                    sMessage:="Are you sure you want to set the Company Link for the Current Search Result?")) Then
                                iRetval = -55
                            End If
                        End If
                    End With
                End Using
            End If

            If iRetval = 0 Then
                mainform.Refresh()
                ' The main form stays disabled for the whole loop because the progress form pumps
                ' events with DoEvents, and a user must not act on the form meanwhile. ExitHere
                ' re-enables it whatever the outcome.
                mainform.Enabled = False
                ' The loop works from this entry ID list, so its count, not the display count
                ' checked above, decides how many contacts are visited.
                iRetval = mySetCompanyLinkForSR(mainform, uSearchResult:=mainform.CurrentSREidList)
            End If
        End If

ExitHere:
        ' Resume Next here keeps a failure during cleanup from skipping the re-enable, the message
        ' or gBusyOff.
        On Error Resume Next
        mainform.Enabled = True
        ' One message covers the permission, empty-result and unexpected-error cases. Cancelled or
        ' declined runs leave sError empty, and results of the loop are reported by the loop
        ' itself.
        If (sError.Length > 0) Then
            oaMsgBox(owner:=mainform, sMessage:=sError)
        End If
        gBusyOff(bBusyOn)
        Return iRetval
ErrorHandler:
        sError = "Unexpected error in SetCompanyLink:" & Environment.NewLine & Err.Description
        iRetval = -99
        Resume ExitHere
    End Function

    ''' <summary>
    ''' Visits the IDs in order. It stops at the first non-zero code from the per-contact call or
    ''' when the user presses stop, and returns that code. It returns 0 for an empty list and -1 if
    ''' the loop itself raises an error. The summary counts only contacts the server reported as
    ''' changed.
    ''' </summary>
    Private Function mySetCompanyLinkForSR(mainform As DbmainFrm,
                                           uSearchResult As List(Of String)) As Integer
        On Error GoTo ErrorHandler

        Dim iRetval As Integer
        Dim sEntryID As String
        Dim sError As String
        Dim bDataChanged As Boolean
        Dim bDataWasChanged As Boolean
        Dim lDataChangedCount As Integer
        Dim bListOk As Boolean
        Dim bIsStopped As Boolean
        Dim sWarning As String
        Dim sDetails As String
        Dim sAllWarnings As String
        Dim sAllDetails As String
        Dim oForm As frmStopPercent = Nothing
        Dim lCount As Integer
        Dim bModalSim As Boolean
        Dim bAllowProgress As Boolean
        Dim sText As String

        sError = ""
        sWarning = ""
        sDetails = ""
        sAllWarnings = ""
        sAllDetails = ""

        lCount = uSearchResult.Count
        ' An empty list returns before the progress form exists, so none of the ExitHere cleanup
        ' or summary runs.
        If lCount <= 0 Then
            'Nothing to do
            'but so we don't come up as a failure
            Return 0
        End If

        bListOk = True
        bAllowProgress = True
        'we want the busy cursor for the fetch, etc
        Cursor.Current = Cursors.WaitCursor

        'set up the stop/percent form to use for display
        oForm = New frmStopPercent
        oForm.Text = "Set Company Link"
        oForm.SetMessage("")
        oForm.PercentOn()

        'Show it - which will set everything up.
        oForm.StartModalSim(mainform)
        ' This records that StartModalSim ran, so that ExitHere calls StopModalSim only when there
        ' is a modal state to undo.
        bModalSim = True

        'DoEvents, every 3 seconds
        'WHY ELSE DO IT, if totally looping in here.
        If bAllowProgress Then
            ' For up to three seconds the UI message loop is pumped so that the percent form can
            ' paint before work starts. A stop pressed in that window clears bListOk, and no
            ' contact is processed.
            Dim TimeToCancel As Date = Now.AddSeconds(3)
            Do While TimeToCancel > Now
                'Jira 1321 - additional event handling to ensure percent bar starts properly
                System.Windows.Forms.Application.DoEvents()
                System.Windows.Forms.Application.DoEvents()
                'Jira 1321 - additional event handling to ensure percent bar starts properly

                'Still nothing of output yet might be OK.
                'may not be flickering, 
                'or something in user sys could have a profolem

                If oForm.Stopped() Then
                    'OK
                    bIsStopped = True
                    bAllowProgress = False
                    bListOk = False
                    Exit Do
                End If
            Loop
        End If

        '4 April 2017
        'Move stop check up a bit. May not process much for a while.
        If bListOk Then
            ' The index is 1-based so that SetPercent gets "n of lCount" directly, while the list
            ' is read at lIndex - 1. For example, with 40 IDs the tenth pass reads item 9 and
            ' reports 10 of 40.
            For lIndex As Integer = 1 To lCount
                If oForm.Stopped() Then
                    bIsStopped = True
                    Exit For
                End If

                'reset
                'Get from list
                sEntryID = uSearchResult.Item(lIndex - 1)

                ' The callee resets bDataChanged, sWarning and sDetails on entry, so the checks
                ' below see this contact's results only.
                iRetval = mySetCompanyLinkForContactApi(
                    mainform,
                    sEntryID:=sEntryID,
                    bIsEdited:=bDataChanged,
                    sWarning:=sWarning,
                    sDetails:=sDetails)

                If bDataChanged Then
                    lDataChangedCount = lDataChangedCount + 1
                    bDataWasChanged = True
                End If
                ' Warnings from skipped contacts are collected without stopping the loop; only a
                ' non-zero return ends it.
                If sWarning.Length > 0 Then
                    sAllWarnings = sAllWarnings & sWarning & Environment.NewLine
                End If
                If sDetails.Length > 0 Then
                    sAllDetails = sAllDetails & sDetails & Environment.NewLine
                End If

                ' A non-zero code leaves before SetPercent, so the bar stays at the last contact
                ' that completed.
                If (iRetval <> 0) Then
                    ' Done at some point. 
                    Exit For
                End If

                oForm.SetPercent(lIndex, lCount, False)

                If oForm.Stopped() Then
                    bIsStopped = True
                    Exit For
                End If

            Next lIndex
        End If

ExitHere:
        On Error Resume Next

        'Just being cautious
        Cursor.Current = Cursors.Default

        If (bModalSim) Then
            oForm.StopModalSim()
            bModalSim = False
        End If

        If (oForm IsNot Nothing) Then
            oForm.Close()
            oForm = Nothing
        End If

        ' Cached column data is cleared and the display redrawn only if at least one contact
        ' changed; a run with no edits skips the redraw.
        If bDataWasChanged Then
            'Just clear all - with a REDRAW
            mainform.SRDisplay.ClearColumnDataCacheAll()
            mainform.SRDisplay.DrawDisplay(-1)
        End If

        'display results
        sText = ""
        ' On failure, the error section shows sWarning, which holds either the failing contact's
        ' text or the loop's error handler text.
        If (iRetval <> 0) Then
            sText = "An error occurred during this operation." & Environment.NewLine &
                sWarning & Environment.NewLine &
                Environment.NewLine
        End If
        ' The wording depends on whether the run was stopped and on the count. A count of 1 gives
        ' the singular sentence, 3 gives "3 contacts were changed.", and 0 gives "No contacts were
        ' changed."
        If bIsStopped Then
            If lDataChangedCount = 1 Then
                sText = sText & "1 contact was changed before it was stopped." & Environment.NewLine &
                    Environment.NewLine
            ElseIf lDataChangedCount > 0 Then
                sText = sText & lDataChangedCount.ToString &
                    " contacts were changed before it was stopped." & Environment.NewLine &
                    Environment.NewLine
            Else
                sText = sText & "No contacts were changed." & Environment.NewLine &
                    Environment.NewLine
            End If
        Else
            If lDataChangedCount = 1 Then
                sText = sText & "1 contact was changed." & Environment.NewLine &
                    Environment.NewLine
            ElseIf lDataChangedCount > 0 Then
                sText = sText & lDataChangedCount.ToString &
                    " contacts were changed." & Environment.NewLine &
                    Environment.NewLine
            Else
                sText = sText & "No contacts were changed." & Environment.NewLine &
                    Environment.NewLine
            End If
        End If
        ' Per-contact details come before warnings, each on its own line in list order.
        If (sAllDetails.Length > 0) Then
            sText = sText & sAllDetails
        End If
        If (sAllWarnings.Length > 0) Then
            sText = sText & sAllWarnings
        End If
        If sText.Length > 0 Then
            ShowMsgBox(mainform, sText, Nothing)
        End If

        Return iRetval

ErrorHandler:
        sError = Err.Description
        ' This replaces the last contact's warning so that the summary's error section describes
        ' the loop failure.
        sWarning = "Unable to set company links." & Environment.NewLine &
             sError & Environment.NewLine

        iRetval = -1
        Resume ExitHere
    End Function

    ''' <summary>
    ''' Returns 0 when the contact was updated, already correct, or skipped with a warning.
    ''' Otherwise it returns -101 for a failed fetch, -103 for a denied read or a failed save, -102
    ''' for missing edit rights, -104 for a denied save, or -1 for an unexpected error. bIsEdited
    ''' becomes True only from the server's IsChanged flag.
    ''' </summary>
    Private Function mySetCompanyLinkForContactApi(mainform As DbmainFrm,
                                                   sEntryID As String,
                                                   ByRef bIsEdited As Boolean,
                                                   ByRef sWarning As String,
                                                   ByRef sDetails As String) As Integer
        On Error GoTo ErrorHandler
        Dim iRetval As Integer
        Dim bResult As Boolean
        Dim uContact As DorvaZa.Contact.EditGetResult
        Dim sDisplayName As String

        bIsEdited = False
        sWarning = ""
        sDetails = ""

        ' GetContactAddresses fills sWarning itself on failure; that text is kept after the prefix
        ' below.
        uContact = ApiContactItem.GetContactAddresses(sEntryID, sWarning, False)
        If uContact Is Nothing Then
            'invalid credentials or access
            iRetval = -101
            sWarning = "Unable to get the contact." & Environment.NewLine &
                sWarning

        ElseIf uContact.PermissionDenied Then
            iRetval = -103
            sWarning = "Unable to get the contact." & Environment.NewLine &
                "Permission denied"

        ElseIf Not uContact.Rights.CanEditInfo Then
            'Not authorized
            iRetval = -102
            sWarning = "Insufficient rights to edit the contact: " &
                ApiContactNameItem.FormatFirstLastAndCompany(uContact.Name, sSeparator:=" - ")

        Else
            ' Only the first address record is compared. A contact whose Addresses is Nothing or
            ' empty falls through to the no-address warning.
            sDisplayName = ApiContactNameItem.FormatFirstLastAndCompany(uContact.Name, sSeparator:=" - ")

            'aka "The Address"
            If uContact.Addresses?.Count > 0 Then
                Dim nameItem As DorvaZa.Contact.NameItem = uContact.Name
                Dim sContactCompany As String = nameItem.Company
                Dim sAddrCompany As String = uContact.Addresses.Item(0).Company
                Dim bIsCompanyLink As Boolean = nameItem.IsCompanyLink

                ' If the address company is blank, the contact company is not, and the contact is
                ' not linked, the contact is skipped so its company isn't erased. If the companies
                ' differ, the address company is copied. If they are equal but not linked, only
                ' the flag is set. Example: "Acme" against a blank address is skipped when
                ' unlinked, but changed to blank when already linked. Equal and linked means no
                ' request is sent.
                If String.IsNullOrWhiteSpace(sAddrCompany) AndAlso
                        Not String.IsNullOrWhiteSpace(sContactCompany) AndAlso
                        Not bIsCompanyLink Then
                    sWarning = String.Format("{0}: skipped because the company would be erased", sDisplayName)

                ElseIf sContactCompany <> sAddrCompany Then
                    bResult = True
                    sDetails = String.Format("{0}: company changed from '{1}' to '{2}'",
                                             sDisplayName, sContactCompany, sAddrCompany)

                ElseIf Not bIsCompanyLink Then
                    bResult = True
                    sDetails = String.Format("{0}: company link now set",
                                             sDisplayName)
                End If

                If bResult Then
                    ' The fetched name item is changed in place and sent back as the request's
                    ' Name, along with the entry ID, the session values from the shared API
                    ' globals and the local time zone ID.
                    nameItem.Company = sAddrCompany
                    nameItem.IsCompanyLink = True

                    Dim request As New DorvaZa.Contact.EditUpdateRequest
                    With request
                        .aid = ApiCredentials.gApiAid
                        .sid = ApiCredentials.gApiSid
                        .tzid = System.TimeZoneInfo.Local.Id

                        .EntryID = uContact.EntryID
                        .Name = nameItem
                        .UpdateName = True
                    End With

                    Dim action = New OaApiClient.Contact.EditUpdate(ApiHttpClient.gApiHttpClient)
                    iRetval = action.DoAction(request)

                    ' A transport failure reuses -103, the denied-read code, and the warning
                    ' carries the HTTP error message.
                    If iRetval <> 0 Then
                        iRetval = -103
                        sWarning = String.Format("{0}: unable to save the contact: {1}",
                                                 sDisplayName, action.HttpError.Message)

                    Else
                        Dim result As DorvaZa.Contact.EditUpdateResult = action.ResultObject
                        If result.PermissionDenied Then
                            iRetval = -104
                            sWarning = String.Format("{0}: unable to save the contact: {1}",
                                                     sDisplayName, "Permission denied")

                        Else
                            'JIRA 2203
                            bIsEdited = result.IsChanged
                        End If
                    End If

                End If

            Else
                'No address records
                sWarning = String.Format("{0}: skipped because the contact has no address records",
                                         sDisplayName)
            End If

        End If

ExitHere:
        On Error Resume Next
        Return iRetval

ErrorHandler:
        ' An unexpected error replaces any earlier warning and returns -1, which ends the caller's
        ' loop.
        sWarning = "Error setting the company link." & Environment.NewLine &
             Err.Description
        iRetval = -1
        Resume ExitHere

    End Function

End Module
End Namespace
