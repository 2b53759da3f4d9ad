' Opens the contact notation ("intel") editor for one contact, taking the current search-result
' row when the passed entry ID is not a usable GUID. Validation, the name fetch, the notation
' fetch and the frmEditIntelsNetApi dialog run in that order, and each runs only while iErrorCode
' is 0. A change reported by the dialog refreshes the "contactintel" dashboard panel. The
' DoEditContact flag then opens the full contact editor for the same ID. The return value is -1,
' -101, -103, -102 or 0, according to which step stopped the chain.
Imports OaApiClient
Imports DorvaZa
Namespace QUAVABEX
Friend Module DbMainModContactEditIntels
    ''' <summary>
    ''' Edit contact intel.
    ''' </summary>
    ''' <param name="sEntryID">(optional)</param>
    ''' <remarks>
    ''' Operates on the current contact.  Will not change current contact.
    ''' </remarks>
    Public Function EditContactIntels(
        ByVal mainform As DbmainFrm,
        Optional ByVal sEntryID As String = Nothing) As Integer
        ' A runtime error continues at the next statement, so the busy flag and cursor are still
        ' restored at the end.
        On Error Resume Next

        Dim iErrorCode As Integer
        Dim sErrorMessage As String = Nothing
        Dim bBusy As Boolean = gbBusyOn()
        Cursor.Current = Cursors.WaitCursor

        ' The fallback happens only when the argument is missing, malformed or the null GUID; a
        ' valid passed ID is never replaced by the selected row.
        If Not AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") Then
            sEntryID = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
            If Not AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") Then
                sErrorMessage = "You must select a contact."
                iErrorCode = -1 'no name
            End If
        End If

        'NOTE: GetNameOptimized doesn't return note.
        'NOTE: But we need initial values for invalid notation filter, and dedupe.
        Dim contactName As DorvaZa.Contact.EditGetResult = Nothing
        If iErrorCode = 0 Then
            contactName = ApiContactItem.GetContactNameOnly(sEntryID, sErrorMessage, False)

            If contactName Is Nothing Then
                iErrorCode = -101
            ElseIf contactName.PermissionDenied Then
                iErrorCode = -103
                sErrorMessage = "Permission denied"
            End If
        End If

        Dim contactIntel As DorvaZa.ContactNotation.GetListResult = Nothing
        If iErrorCode = 0 Then
            ' -102 when the notation list is Nothing; the dialog is then skipped, but any message
            ' in sErrorMessage is still shown afterwards.
            contactIntel = ApiContactNotation.GetContactNotations(sEntryID, True, sErrorMessage)
            If contactIntel Is Nothing Then
                iErrorCode = -102
            End If
        End If

        Dim bDoEditContact As Boolean
        Dim bChanged As Boolean
        If iErrorCode = 0 Then
            Using frm As New frmEditIntelsNetApi()
                frm.SetupForm(contactName, contactIntel)
                frm.ShowDialog(mainform)
                bChanged = frm.IsChanged
                bDoEditContact = frm.DoEditContact
            End Using
        End If

        If bChanged Then
            DbMainModDashboard.RefreshPersonalDashboardPanel2(mainform, "contactintel", "")
        End If

        ' This runs after the dialog has closed and been disposed, so the notation editor and the
        ' contact editor are never open at the same time.
        If bDoEditContact Then
            DbMainModContactEdit.EditContact(mainform, sEntryID)
        End If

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
