Namespace QUAVABEX
''' <summary>
''' Both routines resolve the contact the same way and show at most one message box from ExitSub.
''' iReply starts at 0 and each step runs only while it is still 0: -1 means no contact, -101 no API
''' result, -102 access refused.
''' </summary>
Module DbMainModWeb
    ''' <summary>
    ''' Displays a Bing map with driving directions to the specified contact.
    ''' </summary>
    ''' <param name="mainform"></param>
    ''' <param name="sEntryID"></param>
    ''' <param name="sDataID"></param>
    Public Sub myWebDirectionsTo(ByVal mainform As DbmainFrm,
               Optional ByVal sEntryID As String = "",
               Optional ByVal sDataID As String = "")
        ' Display a static Bing Map with driving directions to the Selected Contact.

        Dim iReply As Integer
        On Error GoTo ErrorHandler

        Dim sErrDesc As String = ""

        Cursor.Current = Cursors.WaitCursor
        ' The value returned here goes back to gBusyOff at ExitSub on every path, the error path
        ' included.
        Dim bWasBusy As Boolean = gbBusyOn()
        mainform.ActiveControl = mainform.panelSR

        ' Validate the inputs.
        If Not AccGuidHelper.IsValidGuid(sEntryID, "B") Then
            ' When no valid "B" GUID is passed in, the contact under the cursor in the current
            ' search result is used instead.
            sEntryID = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
            If Not AccGuidHelper.IsValidGuid(sEntryID, "B") Then
                sErrDesc = "You must select a contact."
                iReply = -1
            End If
        End If

        ' Call the API to get the addresses of the contact.
        Dim oContactResult As DorvaZa.Contact.EditGetResult = Nothing
        If iReply = 0 Then
            oContactResult = ApiContactItem.GetContactAddresses(sEntryID, sErrDesc, False)
            If oContactResult Is Nothing Then
                iReply = -101
            ElseIf oContactResult.PermissionDenied Then
                ' NotFound and AlreadyDeleted are read only when PermissionDenied is set, and only
                ' to choose the message text.
                iReply = -102
                If oContactResult.NotFound Then
                    sErrDesc = "Contact not found"
                ElseIf oContactResult.AlreadyDeleted Then
                    sErrDesc = "The contact is deleted"
                Else
                    sErrDesc = "Contact access permission denied"
                End If
            End If
        End If

        ' Start: Display the Driving Directions Web Page.
        If iReply = 0 Then

            ' Set up a From address with the DEFAULT user address.
            Dim oFromAddress As New DorvaZa.Map.MapAddress
            ' The dialog is prefilled with the last From address the user confirmed, which is kept
            ' in the user settings.
            With gPBUserSettings
                oFromAddress.Street = .MapUserStreet
                oFromAddress.City = .MapUserCity
                oFromAddress.State = .MapUserState
                oFromAddress.Zip = .MapUserZip
                oFromAddress.Country = .MapUserCountry
            End With

            ' Use a form to collect the From address.
            Using form As New frmMapAddressDirections

                iReply = form.SetupForm(oFromAddress, oContactResult, sDataID)
                If iReply <> 0 Then
                    sErrDesc = form.ErrorDescription
                Else
                    ' The normal cursor shows while the modal dialog waits for the user, and the
                    ' wait cursor comes back for the remaining work.
                    Cursor.Current = Cursors.Default

                    form.ShowDialog(mainform)

                    Cursor.Current = Cursors.WaitCursor

                    If form.IsOK Then

                        ' Update the default user address.
                        With gPBUserSettings
                            ' This is saved only on OK, so a cancelled dialog leaves the stored
                            ' From address unchanged.
                            .MapUserStreet = form.FromAddress.Street
                            .MapUserCity = form.FromAddress.City
                            .MapUserState = form.FromAddress.State
                            .MapUserZip = form.FromAddress.Zip
                            .MapUserCountry = form.FromAddress.Country
                        End With

                        Dim sUrl As String = form.Url
                        ' An empty URL after OK opens nothing and shows no message.
                        If Not String.IsNullOrWhiteSpace(sUrl) Then
                            ' Display the URL in a web browser.
                            Dim oShellExec As New clsShellExec3
                            oShellExec.ShellExecuteOpen2(sUrl, "", "")
                        End If
                    End If

                End If

            End Using
        End If
        ' End: Display the Driving Directions Web Page.

ExitSub:
        ' Errors are skipped here, so the message, busy restore and cursor reset all run even if
        ' one of them fails.
        On Error Resume Next
        If Not String.IsNullOrWhiteSpace(sErrDesc) Then oaMsgBox(mainform, sErrDesc, "")
        gBusyOff(bWasBusy)
        Cursor.Current = Cursors.Default
        Exit Sub

ErrorHandler:
        ' Handle the error.
        sErrDesc = "Unable to create driving directions: " & Err.Description
        iReply = -833
        Resume ExitSub
    End Sub

    Public Sub myWebMap(ByVal mainform As DbmainFrm,
                        Optional ByVal iMapType As Integer = 0,
                        Optional ByVal sEntryID As String = "",
                        Optional ByVal sDataID As String = "")
        ' Display a static Bing Map of the Selected Contact.
        ' iMapType - 0 - unspecified, the form will let the user pick the map type.
        '                1 - driving directions are being requested.
        '                2 - a static map is being requested.

        Dim iReply As Integer
        On Error GoTo ErrorHandler

        Dim sErrDesc As String = ""

        Cursor.Current = Cursors.WaitCursor
        Dim bWasBusy As Boolean = gbBusyOn()
        mainform.ActiveControl = mainform.panelSR

        ' Validate the inputs.
        If Not AccGuidHelper.IsValidGuid(sEntryID, "B") Then
            sEntryID = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
            If Not AccGuidHelper.IsValidGuid(sEntryID, "B") Then
                sErrDesc = "You must select a contact."
                iReply = -1
            End If
        End If

        ' Call the API to get the addresses of the contact.
        Dim oContactResult As DorvaZa.Contact.EditGetResult = Nothing
        If iReply = 0 Then
            oContactResult = ApiContactItem.GetContactAddresses(sEntryID, sErrDesc, False)
            If oContactResult Is Nothing Then
                iReply = -101
            ElseIf oContactResult.PermissionDenied Then
                iReply = -102
                If oContactResult.NotFound Then
                    sErrDesc = "Contact not found"
                ElseIf oContactResult.AlreadyDeleted Then
                    sErrDesc = "The contact is deleted"
                Else
                    sErrDesc = "Contact access permission denied"
                End If
            End If
        End If

        ' Start: Display a static Bing Map of the Selected Contact.
        If iReply = 0 Then
            ' Use a form to collect the pin address.
            Using form As New frmMapAddressPin

                iReply = form.SetupForm(oContactResult, sDataID, iMapType)
                If iReply <> 0 Then
                    sErrDesc = form.ErrorDescription
                Else
                    Cursor.Current = Cursors.Default

                    form.ShowDialog(mainform)

                    Cursor.Current = Cursors.WaitCursor

                    If form.IsOK Then
                        Dim sUrl As String = form.Url
                        If Not String.IsNullOrWhiteSpace(sUrl) Then
                            ' Display the URL in a Web Browser.
                            Dim oShellExec As New clsShellExec3
                            oShellExec.ShellExecuteOpen2(sUrl, "", "")
                        End If
                    End If

                End If

            End Using
        End If
        ' End: Display a static Bing Map of the Selected Contact.

ExitSub:
        On Error Resume Next

        ' Any error text gathered above is shown once, after the dialog has been disposed.
        If Not String.IsNullOrWhiteSpace(sErrDesc) Then oaMsgBox(mainform, sErrDesc, "")
        gBusyOff(bWasBusy)
        Cursor.Current = Cursors.Default
        Exit Sub

ErrorHandler:
        ' Handle the error.
        sErrDesc = "Unable to map the address: " & Err.Description
        iReply = -836
        Resume ExitSub
    End Sub
End Module
End Namespace
