' Opens the editor for links between one contact and others. It resolves the entry ID from the
' argument or from the current search-result row, then fetches the contact's name and company and
' its link list, and passes both to frmEditContactLinksApi. Every step after validation runs only
' while iErrorCode is 0. The dialog's IsChanged result refreshes the "contactlinks" dashboard
' panel, and DoEditContact opens the full contact editor afterwards. Messages are shown once, at
' the end.
Imports OaApiClient
Imports DorvaZa
Namespace QUAVABEX
Friend Module DbMainModContactEditLinks
    Public Function EditContactLinks(
        ByVal mainform As DbmainFrm,
        Optional ByVal sEntryID As String = Nothing) As Integer
        ' A runtime error continues at the next statement, so focus, the busy flag and the cursor
        ' are always reset before returning.
        On Error Resume Next

        Dim iErrorCode As Integer
        Dim sErrorMessage As String = Nothing
        Dim bBusy As Boolean = gbBusyOn()
        Cursor.Current = Cursors.WaitCursor

        ' A missing, malformed or null GUID falls back to the selected row; if that is also
        ' unusable, the result is -1 and no fetch is made.
        If Not AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") Then
            sEntryID = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
            If Not AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") Then
                sErrorMessage = "You must select a contact."
                iErrorCode = -1 'no name
            End If
        End If

        Dim editc As DorvaZa.Contact.EditGetResult = Nothing
        'NOTE: GetName(Optimized) returns the contact's company.
        If iErrorCode = 0 Then
            ' Gives -101 when nothing comes back and -103 when permission is denied. The company
            ' from this call is passed to the form.
            editc = ApiContactItem.GetContactNameOnly(sEntryID, sErrorMessage, False)
            If editc Is Nothing Then
                iErrorCode = -101
            ElseIf editc.PermissionDenied Then
                iErrorCode = -103
                sErrorMessage = "Permission denied"
            End If
        End If

        Dim contSelLinks As DorvaZa.ContactLink.GetListResult = Nothing
        If iErrorCode = 0 Then
            ' Unlike the other list fetches, GetContactLinks takes no Boolean option; a Nothing
            ' result gives -102 and skips the dialog.
            contSelLinks = ApiContactLink.GetContactLinks(sEntryID, sErrorMessage)
            If contSelLinks Is Nothing Then
                iErrorCode = -102
            End If

        End If

        Dim bDoEditContact As Boolean
        Dim bChanged As Boolean
        If iErrorCode = 0 Then
            Using frm As New frmEditContactLinksApi()
                frm.SetupForm(editc, contSelLinks)
                frm.ShowDialog(mainform)
                bChanged = frm.IsChanged
                bDoEditContact = frm.DoEditContact
            End Using
        End If

        If bChanged Then
            DbMainModDashboard.RefreshPersonalDashboardPanel2(mainform, "contactlinks", "")
        End If

        If bDoEditContact Then
            DbMainModContactEdit.EditContact(mainform, sEntryID)
        End If

        ' The message is shown after any refresh or contact edit has already run, so it reports
        ' the first failure rather than interrupting the flow.
        If Not String.IsNullOrWhiteSpace(sErrorMessage) Then
            oaMsgBox(mainform, sErrorMessage, "")
        End If
        mainform.ActiveControl = mainform.panelSR
        gBusyOff(bBusy)

        Cursor.Current = Cursors.Default
        Return iErrorCode

    End Function

End Module
End Namespace
