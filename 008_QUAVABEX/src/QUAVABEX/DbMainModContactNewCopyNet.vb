' Starts creating a new contact as a copy of an existing one and then takes the user to the
' result. NewCopyContact checks read-only rights, picks the source entry and fetches only its name
' so the company can be carried over. It passes both in a NewCopyContact form model to
' DoNewCopyContact, which runs NewCopyContactHelperApi. Helper failures are thrown as exceptions
' and caught by the Try block in NewCopyContact, which shows them.
Namespace QUAVABEX
Module DbMainModContactNewCopyNet

    ''' <summary>
    ''' The function's own name variable is the status it returns. It starts at the Integer default,
    ''' each stage runs only while it equals ERR_NONE, and failures set -101 or -102. The message,
    ''' gBusyOff and focusing panelSR come after the Try block, so they run on every path.
    ''' </summary>
    Public Function NewCopyContact(mainform As DbmainFrm, Optional sEntryID As String = Nothing) As Integer
        Dim sErrDesc As String = ""

        Dim bBusyOn As Boolean = MAIN1.gbBusyOn
        Try

            If ApiRights.IsUserLevelReadOnly(mAccPBUserRights.gPBUserRights) Then
                sErrDesc = "You have read only permission to the phone book." _
                    & System.Environment.NewLine & "You are not allowed to create a new contact."
                NewCopyContact = -101
            ElseIf Not AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") Then
                sEntryID = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
                If Not AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") Then
                    sErrDesc = "You must select a contact."
                    NewCopyContact = -102
                End If
            End If

            Dim sCompany As String = ""
            If NewCopyContact = ERR_NONE Then
                Dim cr As DorvaZa.Contact.EditGetResult = ApiContactItem.GetContactNameOnly(sEntryID, sErrDesc, False)
                If cr Is Nothing Then
                    NewCopyContact = -101
                ElseIf cr.PermissionDenied Then
                    NewCopyContact = -102
                    sErrDesc = "Permission denied"
                ElseIf cr.Name IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(cr.Name.Company) Then
                    sCompany = cr.Name.Company.Trim
                End If
            End If

            If NewCopyContact = ERR_NONE Then
                Dim model As New QUAVABEX.FormModels.NewCopyContact
                With model
                    .CopyEntryID = sEntryID
                    .Company = sCompany
                End With
                DoNewCopyContact(mainform, model)
            End If

        Catch ex As Exception
            NewCopyContact = -101
            ' ex.ToString adds the exception type and stack trace to the helper's ErrorDescription
            ' thrown by DoNewCopyContact.
            sErrDesc = "Error in NewCopyContact" & System.Environment.NewLine & ex.ToString
        End Try

        If sErrDesc.Length > 0 Then
            MAIN1.oaMsgBox(mainform, sErrDesc, "")
        End If

        gBusyOff(bBusyOn)
        mainform.ActiveControl = mainform.panelSR

    End Function

    Public Sub DoNewCopyContact(mainform As DbmainFrm, model As QUAVABEX.FormModels.NewCopyContact)
        Dim copy As New NewCopyContactHelperApi
        Dim iRetc As Integer = copy.NewCopyContact(mainform, model)
        If iRetc <> ERR_NONE Then
            ' Throwing hands ErrorDescription to the Catch in NewCopyContact. Any other caller
            ' without a handler receives the exception.
            Throw New Exception(copy.ErrorDescription)
        End If

        ' Nothing further happens unless the helper saved the new contact. The contact is then
        ' added to the history and is either located with FindContact, or its names go into the
        ' search criteria fields and, if DoEdit is set, it opens in the editor.
        If copy.Saved Then
            ContactHistoryAdd(mainform.HistoryContacts, copy.NewEntryID, copy.NewFirstName, copy.NewLastName, copy.NewCompanyListing, True)
            If copy.DoFind Then
                FindContact(mainform, copy.NewEntryID)
            Else
                SetSCLastName(mainform, copy.NewLastName)
                SetSCFirstName(mainform, copy.NewFirstName)
                SetSCCompany(mainform, copy.NewCompanyListing)
                If copy.DoEdit Then
                    DbMainModContactEdit.EditContact(mainform, copy.NewEntryID)
                End If
            End If
        End If
    End Sub

End Module
End Namespace
