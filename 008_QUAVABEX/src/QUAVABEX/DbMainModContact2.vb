' Reads a contact's e-mail addresses or web sites through the API client and turns them into one
' value the caller can use. Each routine follows the same staged pattern: it checks an entry ID or
' takes it from the current search result, fetches the contact's list, and passes the list to
' CleanList. Every later stage runs only while iRetc still equals ERR_NONE, so the first failure
' skips the rest. Errors are collected in sErrDesc and shown at PROC_EXIT, which PROC_ERR also
' reaches on run-time errors. Where several items remain, frmSelectApi can let the user pick one.
Imports OaApiClient

Namespace QUAVABEX
Module DbMainModContact2
    ''' <summary>
    ''' Returns one trimmed address that contains "@", or an empty string when the contact has none,
    ''' the user cancels, or any stage fails; errors never propagate to the caller. bCancel becomes
    ''' True only when the pick dialog was shown and closed without OK, so callers can tell a cancel
    ''' apart from a contact with no usable address.
    ''' </summary>
    Public Function GetEmailAddressNew(mainform As DbmainFrm, Optional sEntryID As String = "", Optional bDoMsg As Boolean = True, Optional bSelectWhenMoreThanOne As Boolean = False, Optional ByRef bCancel As Boolean = False) As String
        On Error GoTo PROC_ERR

        Dim iRetc As Integer
        Dim sAddress As String = ""
        Dim sErrDesc As String = ""
        Dim sSelectedText As String = ""

        bCancel = False

        ' A passed ID that fails the GUID check is replaced by the current search result's ID, so
        ' callers can omit it to act on the selected contact.
        If Not AccGuidHelper.IsValidGuid(sEntryID, "B") Then
            sEntryID = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
            If Not AccGuidHelper.IsValidGuid(sEntryID, "B") Then
                sErrDesc = "You must select a contact."
                iRetc = -881
            End If
        End If

        Dim cr As DorvaZa.Contact.EditGetResult = Nothing
        If iRetc = ERR_NONE Then
            cr = ApiContactItem.GetContactEmails(sEntryID, sErrDesc, False)

            ' A Nothing result keeps whatever text GetContactEmails put into sErrDesc, while
            ' PermissionDenied gets its own message. Only a usable result is cleaned, and
            ' cr.Emails is read below only on that path.
            If cr Is Nothing Then
                iRetc = -101
            ElseIf cr.PermissionDenied Then
                iRetc = -102
                sErrDesc = "Permission denied"
            Else
                With cr
                    ApiContactEmailItem.CleanList(.Emails)
                End With
            End If
        End If

        If iRetc = ERR_NONE Then
            Dim iCount As Integer = cr.Emails.Count
            ' With more than one address, bSelectWhenMoreThanOne decides between the pick dialog
            ' and taking the first usable address in list order.
            If iCount > 1 Then
                If bSelectWhenMoreThanOne Then
                    Using frm As New frmSelectApi
                        With frm
                            iRetc = .SetupFormWithContact(cr, "EMAILADDRESS", Nothing)
                            If iRetc <> ERR_NONE Then
                                sErrDesc = .ErrorDescription
                            ' If the form ends up listing a single entry, that entry is taken
                            ' without showing the dialog; the dialog appears only when two or more
                            ' are listed.
                            ElseIf .ListCount = 1 Then
                                sSelectedText = .SelectedText
                            ElseIf .ListCount > 0 Then
                                ' The cursor is reset so the modal dialog shows the normal
                                ' pointer.
                                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                                .ShowDialog(mainform)
                                bCancel = Not .IsOK
                                If .IsOK Then
                                    sSelectedText = .SelectedText
                                End If
                            End If
                        End With 'frm
                    End Using
                Else
                    ' Example: for the addresses blank, "bob at home" and " x@y ", the result is
                    ' "x@y"; the first two still lack "@" after trimming and are skipped.
                    For Each item As DorvaZa.Contact.EmailItem In cr.Emails
                        sAddress = item.Address.Trim
                        If sAddress.Contains("@") Then
                            sSelectedText = sAddress
                            Exit For
                        End If
                    Next
                End If
            ElseIf iCount > 0 Then
                ' A single address is returned only if it contains "@"; otherwise the result is
                ' empty with no message, the same as for a contact with no addresses.
                sSelectedText = cr.Emails(0).Address.Trim
                If Not sSelectedText.Contains("@") Then
                    sSelectedText = ""
                End If
            Else
                'no email address to go to
            End If
        End If

PROC_EXIT:
        On Error Resume Next

        ' With bDoMsg False the routine stays silent and leaves the caller to act on the empty
        ' return; sErrDesc is still filled internally.
        If bDoMsg Then
            If Not String.IsNullOrWhiteSpace(sErrDesc) Then
                MAIN1.oaMsgBox(mainform, sErrDesc, "")
            End If
        End If

        GetEmailAddressNew = sSelectedText
        Exit Function

PROC_ERR:
        sErrDesc = "Unable to get the contact email address: " & Err.Description
        iRetc = -987
        Resume PROC_EXIT

    End Function

    ''' <summary>
    ''' Performs the same fetch as GetEmailAddressNew but needs an explicit valid entry ID, never
    ''' looks at the search results and never shows a dialog. It always returns the first trimmed
    ''' address containing "@", or an empty string.
    ''' </summary>
    Public Function GetEmailAddressNew2(mainform As DbmainFrm, sEntryID As String, Optional bDoMsg As Boolean = True) As String
        On Error GoTo PROC_ERR

        Dim iRetc As Integer
        Dim sAddress As String = ""
        Dim sErrDesc As String = ""
        Dim sSelectedText As String = ""

        If Not AccGuidHelper.IsValidGuid(sEntryID, "B") Then
            sErrDesc = "Invalid EntryID"
            iRetc = -881
        End If


        Dim cr As DorvaZa.Contact.EditGetResult = Nothing
        If iRetc = ERR_NONE Then
            cr = ApiContactItem.GetContactEmails(sEntryID, sErrDesc, False)

            If cr Is Nothing Then
                iRetc = -101
            ElseIf cr.PermissionDenied Then
                iRetc = -102
                sErrDesc = "Permission denied"
            Else
                With cr
                    ApiContactEmailItem.CleanList(.Emails)
                End With
            End If
        End If

        If iRetc = ERR_NONE Then
            For Each item As DorvaZa.Contact.EmailItem In cr.Emails
                sAddress = item.Address.Trim
                If sAddress.Contains("@") Then
                    sSelectedText = sAddress
                    Exit For
                End If
            Next
        End If

PROC_EXIT:
        On Error Resume Next

        If bDoMsg Then
            If Not String.IsNullOrWhiteSpace(sErrDesc) Then
                MAIN1.oaMsgBox(mainform, sErrDesc, "")
            End If
        End If

        GetEmailAddressNew2 = sSelectedText
        Exit Function

PROC_ERR:
        sErrDesc = "Unable to get the contact email address: " & Err.Description
        iRetc = -987
        Resume PROC_EXIT

    End Function

    '********************************************************************************************************
    '
    ' Name:         GotoContactWebsite
    ' 
    ' Purpose:      to go to the website of a contact to view it
    '
    ' Arguments:    <none>
    '
    ' Results:      Integer to indicate success (IR_OK) or error.
    '
    Public Function GotoContactWebsiteNew(mainform As DbmainFrm) As Integer

        ' Opens the selected contact's web site through the shell and returns iRetc. The result is
        ' ERR_NONE on success, and also when the user closes the pick dialog without OK; otherwise
        ' it is a negative code. Unlike the e-mail routines, it always reports errors and always
        ' resets the cursor and calls gBusyOff at PROC_EXIT.
        On Error GoTo PROC_ERR

        Dim iRetc As Integer
        Dim sErrDesc As String = ""
        Dim sEntryID As String
        Dim bBusyOn As Boolean

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' The busy flag is captured before any work so that PROC_EXIT can hand the same value to
        ' gBusyOff on every path, including errors.
        bBusyOn = MAIN1.gbBusyOn

        'make sure the Search Results panel has the focus - this will cause the data entry panel lostfocus code to occur
        mainform.ActiveControl = mainform.panelSR

        sEntryID = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
        If Not AccGuidHelper.IsValidGuid(sEntryID, "B") Then
            sErrDesc = "You must select a contact."
            iRetc = -1
        End If

        Dim cr As DorvaZa.Contact.EditGetResult = Nothing
        If iRetc = ERR_NONE Then
            cr = ApiContactItem.GetContactWebs(sEntryID, sErrDesc, False)

            If cr Is Nothing Then
                iRetc = -101
            ElseIf cr.PermissionDenied Then
                iRetc = -102
                sErrDesc = "Permission denied"
            Else
                With cr
                    ApiContactWebItem.CleanList(.Webs)
                End With
            End If
        End If

        Dim sAddress As String = ""
        If iRetc = ERR_NONE Then
            Dim iCount As Integer = cr.Webs.Count
            ' Exactly one site is used as is. Two or more go through frmSelectApi, which may
            ' itself narrow the list to one entry or to none.
            If iCount <= 0 Then
                sErrDesc = "The selected contact has no web sites."
                iRetc = -473
            ElseIf iCount = 1 Then
                sAddress = cr.Webs(0).Address
            Else
                Using frm As New frmSelectApi
                    With frm
                        iRetc = .SetupFormWithContact(cr, "URL", Nothing)
                        If iRetc <> ERR_NONE Then
                            sErrDesc = .ErrorDescription
                        ElseIf .ListCount = 1 Then
                            sAddress = .SelectedText
                        ElseIf .ListCount > 1 Then
                            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                            .ShowDialog(mainform)
                            If .IsOK Then
                                sAddress = .SelectedText
                            End If
                        Else
                            ' The form listed nothing even though the cleaned list had entries, so
                            ' this case is reported with its own error code.
                            iRetc = -573
                            sErrDesc = "The contact has no websites."
                        End If
                    End With 'frm
                End Using
            End If
        End If

        If iRetc = ERR_NONE Then
            If Not String.IsNullOrWhiteSpace(sAddress) Then
                ' An address with no "//" gets an http scheme, so a bare host name still opens in
                ' the browser; an address that already has a scheme and "//" is passed unchanged.
                ' A blank address, as after a cancelled dialog, opens nothing.
                If Not sAddress.Contains("//") Then
                    sAddress = "http://" & sAddress
                End If
                Dim sea As New clsShellExec3
                sea.ShellExecuteOpen2(sAddress, "", "")
            End If
        End If

PROC_EXIT:
        On Error Resume Next

        If sErrDesc.Length > 0 Then
            MAIN1.oaMsgBox(mainform, sErrDesc, "")
        End If

        gBusyOff(bBusyOn)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        GotoContactWebsiteNew = iRetc

        Exit Function

PROC_ERR:
        sErrDesc = "Unable to go to the URL: " & Err.Description
        iRetc = -782
        Resume PROC_EXIT

    End Function

End Module
End Namespace
