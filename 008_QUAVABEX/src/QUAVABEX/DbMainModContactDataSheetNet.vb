' Opens the data-sheet editor for the contact selected in the search results and refreshes the
' personal dashboard when the user saves. The contact's name is fetched only to title the form;
' the contact's data sheets for the owner are fetched next. Each stage runs only while iRetc still
' equals ERR_NONE.
Imports OaApiClient

Namespace QUAVABEX
Module DbMainModContactDataSheetNet


    Public Sub EditContactDataSheet(mainform As DbmainFrm, Optional sOwnerUid As String = "")
        On Error GoTo PROC_ERR

        Dim iRetc As Integer
        Dim sErrDesc As String = ""
        Dim bBusyOn As Boolean
        Dim sEntryID As String
        Dim bChanged As Boolean

        bBusyOn = MAIN1.gbBusyOn

        ' Without a valid owner GUID the current user's ID is used, so callers can omit sOwnerUid.
        If Not AccGuidHelper.IsValidGuid(sOwnerUid, "B") Then
            sOwnerUid = mainform.CurrentUserID
        End If

        sEntryID = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
        If Not AccGuidHelper.IsValidGuid(sEntryID, "B") Then
            iRetc = -1
            ' This message is shown directly here. Later lookup failures show sErrDesc below.
            MAIN1.oaMsgBox(mainform, "You must select a contact.", "")
        End If

        Dim cr As DorvaZa.Contact.EditGetResult = Nothing
        If iRetc = ERR_NONE Then
            cr = ApiContactItem.GetContactNameOnly(sEntryID, sErrDesc, False)
            If cr Is Nothing Then
                iRetc = -101
            ElseIf cr.PermissionDenied Then
                iRetc = -103
                sErrDesc = "Permission denied"
            End If
        End If

        Dim gdr As DorvaZa.DataSheet.GetListResult = Nothing
        If iRetc = ERR_NONE Then
            gdr = ApiDataSheet.GetContactDataSheets(sEntryID, sOwnerUid, True, sErrDesc)
            If gdr Is Nothing Then
                iRetc = -102
            End If
        End If

        ' Code -1 is skipped here because its message was already shown. Every other failure shows
        ' the text the lookups left in sErrDesc.
        If iRetc <> ERR_NONE AndAlso iRetc <> -1 Then
            MAIN1.oaMsgBox(mainform, sErrDesc, "")
        End If

        If iRetc = ERR_NONE Then
            Using frm As New frmDataSheetEditApi
                With frm
                    ' The form title is the contact's name as formatted by
                    ' FormatFirstLastOrCompany. If setup fails, the dialog is skipped and no
                    ' further message follows, since the error check above has already run.
                    iRetc = .SetupForm(ApiContactNameItem.FormatFirstLastOrCompany(cr.Name), "", gdr)
                    If iRetc = ERR_NONE Then
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        .ShowDialog(mainform)
                        ' The bSave value read after the dialog closes decides whether the
                        ' dashboard panel is refreshed below.
                        bChanged = .bSave
                    End If
                End With
            End Using
        End If

        If iRetc = ERR_NONE Then
            If bChanged Then
                DbMainModDashboard.myRefreshPersonalDashboardPanel1(mainform, "contactdatasheet", "")
            End If
        End If

PROC_EXIT:
        On Error Resume Next

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        gBusyOff(bBusyOn)
        Exit Sub

PROC_ERR:
        ' Any run-time error is shown to the user. PROC_EXIT still restores the
        ' cursor and the busy state.
        MAIN1.oaMsgBox(mainform, Err.Description, "")
        Resume PROC_EXIT

    End Sub

End Module
End Namespace
