' Opens the document-link editor for one contact. If no usable entry ID is passed, it uses the
' current search-result row instead. The steps run in a fixed chain: check the ID, fetch the
' contact's name, fetch its doc links, then show frmEditDocLinksApi. Each step runs only while
' iErrorCode is still 0, so the first failure skips everything after it. After the dialog closes,
' a reported change refreshes the dashboard panel, and the form's DoEditContact flag opens the
' full contact editor. Any text left in sErrorMessage is shown last, and the function returns the
' first error code, or 0.
Imports OaApiClient
Imports DorvaZa
Namespace QUAVABEX

''' <summary>
''' Used by contact to edit doc links.
''' </summary>
Friend Module DbMainModContactEditDocLinks
    ''' <summary>
    ''' Edit contact doc links.
    ''' </summary>
    ''' <param name="sEntryID">(optional)</param>
    ''' <remarks>
    ''' Operates on the current contact.  Will not change current contact.
    ''' </remarks>
    Public Function EditContactDocLinks(
        ByVal mainform As DbmainFrm,
        Optional ByVal sEntryID As String = Nothing) As Integer
        ' Any runtime error moves on to the next statement, so the closing steps (message, focus,
        ' busy flag, cursor) are still reached.
        On Error Resume Next

        Dim iErrorCode As Integer
        Dim sErrorMessage As String = Nothing
        Dim bBusy As Boolean = gbBusyOn()
        Cursor.Current = Cursors.WaitCursor

        ' A passed ID is used as given; only a missing, malformed or null GUID falls back to the
        ' selected row. Example: called with Nothing while no row is selected, the function
        ' returns -1 with the select-a-contact message and makes no API call.
        If Not AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") Then
            sEntryID = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
            If Not AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") Then
                sErrorMessage = "You must select a contact."
                iErrorCode = -1 'no name
            End If
        End If

        'NOTE: GetName(Optimized) doesn't return note.
        'NOTE: But we need initial values for invalid notation filter, and dedupe.
        Dim contactName As DorvaZa.Contact.EditGetResult = Nothing
        'Uses an optimized call of GetContactNameOnly
        If iErrorCode = 0 Then
            contactName = ApiContactItem.GetContactNameOnly(sEntryID, sErrorMessage, False)
            ' Gives -101 when nothing comes back and -103 when permission is denied; either one
            ' skips the doc-link fetch and the dialog.
            If contactName Is Nothing Then
                iErrorCode = -101
            ElseIf contactName.PermissionDenied Then
                iErrorCode = -103
                sErrorMessage = "Permission denied"
            End If
        End If

        Dim contactDocLinks As DorvaZa.ContactDocLink.GetListResult = Nothing
        If iErrorCode = 0 Then
            contactDocLinks = ApiContactDocLink.GetContactDocLinks(sEntryID, True, sErrorMessage)
            If contactDocLinks Is Nothing Then
                ' -102 means the list fetch returned Nothing; the dialog is skipped, but any
                ' message already in sErrorMessage is still shown below.
                iErrorCode = -102
            End If

        End If

        Dim bDoEditContact As Boolean
        Dim bChanged As Boolean
        If iErrorCode = 0 Then
            Using frm As New frmEditDocLinksApi()
                frm.SetupForm(contactName, contactDocLinks)
                frm.ShowDialog(mainform)
                bChanged = frm.IsChanged
                bDoEditContact = frm.DoEditContact
            End Using
        End If

        ' Both flags are read inside the Using block, before the form is disposed, so they stay
        ' valid here after the dialog is gone.
        If bChanged Then
            DbMainModDashboard.RefreshPersonalDashboardPanel2(mainform, "contactdoclinks", "")
        End If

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
