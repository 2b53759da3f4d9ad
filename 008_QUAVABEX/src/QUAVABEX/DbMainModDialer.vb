' Dials a contact's phone. DialContact resolves the entry ID from the argument or from the current
' search-result row and passes it to myDialContact. myDialContact fetches the contact's phones and
' lets the user pick one in frmSelectApi, preselecting sDefaultPhoneID. It then opens the chosen
' number as a "tel:" URI through a shell-execute call. Any message is shown to the user, and
' runtime errors are turned into code -933.
Imports OaApiClient
Imports DorvaZa
Namespace QUAVABEX
Public Module DbMainModDialer

    Public Sub DialContact(
         ByVal mainform As DbmainFrm,
     Optional ByVal sEntryID As String = "",
     Optional ByVal sDefaultPhoneID As String = ""
    )
        On Error Resume Next
        Dim bBusy As Boolean
        bBusy = gbBusyOn()
        Dim iReturnCode As Integer

        mainform.ActiveControl = mainform.panelSR
        ' This uses IsValidGuid rather than the not-null variant, so a well-formed null GUID is
        ' passed through without falling back to the selected row.
        If Not AccGuidHelper.IsValidGuid(sEntryID, "B") Then
            sEntryID = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
        End If
        iReturnCode = myDialContact(mainform, sEntryID, sDefaultPhoneID)
        gBusyOff(bBusy)
    End Sub
    Private Function myDialContact(
    ByVal uParentForm As Form,
    ByVal sEntryID As String,
    ByVal sDefaultPhoneID As String
    ) As Integer
        Dim iReturn As Integer
        On Error GoTo Err_Renamed

        Dim sMsg As String = ""

        ' This repeats the check because myDialContact can be given an ID that is still invalid
        ' after the fallback; that case yields -1 with a message.
        If Not AccGuidHelper.IsValidGuid(sEntryID, "B") Then
            sMsg = "You must select a contact."
            iReturn = -1
        End If

        Dim editc As DorvaZa.Contact.EditGetResult = Nothing
        If iReturn = 0 Then
            editc = ApiContactItem.GetContactPhones(sEntryID, sMsg, False)
            If editc Is Nothing Then
                iReturn = -101
            ElseIf editc.PermissionDenied Then
                iReturn = -102
                sMsg = "Permission denied"
            End If
        End If

        If iReturn = 0 Then
            If editc.Phones?.Count > 0 Then
                Dim phoneItem As DorvaZa.Contact.PhoneItem = Nothing

                Using frm = New QUAVABEX.frmSelectApi()
                    With frm
                        .SetupFormWithContact(editc, "PHONE", sDefaultPhoneID)
                        ' The cursor is reset before the modal dialog so the user does not see a
                        ' wait cursor while choosing.
                        Cursor.Current = Cursors.Default
                        .ShowDialog(uParentForm)
                        ' Cancelling leaves phoneItem as Nothing, so nothing is dialled, no
                        ' message is shown and the result stays 0.
                        If .IsOK Then
                            phoneItem = ApiContactPhoneItem.ItemFromRecordID(editc.Phones, .SelectedRecordID())
                        End If
                    End With
                    frm.Close()
                End Using

                'resolve entry id and phone id
                If phoneItem IsNot Nothing Then

                    Dim sDigits As String = ApiContactPhoneItem.DialerDigits(phoneItem)
                    ' A phone whose dialer digits are blank is not opened.
                    If Not String.IsNullOrWhiteSpace(sDigits) Then
                        sDigits = "tel:" & sDigits
                        Dim shell1 = New clsShellExec3
                        shell1.ShellExecuteOpen2(sDigits, "", "")
                    End If

                End If
            Else
                ' -101 is also used for the no-phones case, but with its own message.
                iReturn = -101
                sMsg = "The selected contact has no phone numbers"
            End If
        End If

NoError:
        On Error Resume Next
        If Not String.IsNullOrWhiteSpace(sMsg) Then
            MAIN1.oaMsgBox(uParentForm, sMsg, "")
        End If
        myDialContact = iReturn
        Exit Function
' Any runtime error stores its description and -933, then continues at NoError so the message is
' shown and the code is returned.
Err_Renamed:
        sMsg = Err.Description
        iReturn = -933
        Resume NoError
    End Function


End Module
End Namespace
