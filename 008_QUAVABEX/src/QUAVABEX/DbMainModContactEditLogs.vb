' Opens the activity-log editor for one contact, using the current search-result row when the
' passed entry ID is not a usable GUID. The ID check, the name fetch, the log fetch and the
' frmEditActivityLogsApi dialog form a chain that stops at the first non-zero iErrorCode. After
' the dialog closes, a change refreshes the "contactlog" dashboard panel, and the DoEditContact
' flag opens the full contact editor. The first error code, or 0, is returned, and any collected
' message is shown just before the return.
Imports OaApiClient
Imports DorvaZa
Namespace QUAVABEX
Friend Module DbMainModContactEditLogs
    ''' <summary>
    ''' Edit contact logs.
    ''' </summary>
    ''' <param name="sEntryID">(optional)</param>
    ''' <remarks>
    ''' Operates on the current contact.  Will not change current contact.
    ''' </remarks>
    Public Function EditContactLogs(
        ByVal mainform As DbmainFrm,
        Optional ByVal sEntryID As String = Nothing) As Integer
        ' A runtime error moves to the next statement, so the final focus, busy-flag and cursor
        ' resets are still reached.
        On Error Resume Next

        Dim iErrorCode As Integer
        Dim sErrorMessage As String = Nothing
        Dim bBusy As Boolean = gbBusyOn()
        Cursor.Current = Cursors.WaitCursor

        ' An ID passed by the caller is kept when it is a valid non-null GUID; otherwise the
        ' selected row's ID is used.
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
        If iErrorCode = 0 Then
            contactName = ApiContactItem.GetContactNameOnly(sEntryID, sErrorMessage, False)
            ' -101 when nothing comes back and -103 on denied permission; either skips the log
            ' fetch and the dialog.
            If contactName Is Nothing Then
                iErrorCode = -101
            ElseIf contactName.PermissionDenied Then
                iErrorCode = -103
                sErrorMessage = "Permission denied"
            End If
        End If

        Dim contactLogs As DorvaZa.ContactLog.GetListResult = Nothing
        If iErrorCode = 0 Then
            ' A Nothing result gives -102; the dialog is then not shown.
            contactLogs = ApiContactLog.GetContactLogs(sEntryID, True, sErrorMessage)
            If contactLogs Is Nothing Then
                iErrorCode = -102
            End If

        End If

        Dim bDoEditContact As Boolean
        Dim bChanged As Boolean
        If iErrorCode = 0 Then
            Using frm As New frmEditActivityLogsApi()
                frm.SetupForm(contactName, contactLogs)
                frm.ShowDialog(mainform)
                bChanged = frm.IsChanged
                bDoEditContact = frm.DoEditContact
            End Using
        End If

        ' The panel key "contactlog" tells the dashboard which panel to refresh.
        If bChanged Then
            DbMainModDashboard.RefreshPersonalDashboardPanel2(mainform, "contactlog", "")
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
