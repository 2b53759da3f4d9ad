' Drives contact creation from the main form. NewContact first checks the user's rights, then runs
' a search helper whose flags choose the next step: create a blank contact, copy an existing one,
' jump to a match, or jump to it and edit it. NewContactLoadedApi creates a contact from data that
' is already loaded; NewContactModelApi maps that data into a form model. Both entry points go
' through DoNewContact. DoNewContact throws when the edit helper fails, and both entry points
' catch the exception, show it and return -101. Each entry point's Finally clears the busy flag
' and returns focus to the result panel.
Imports OaApiClient
Imports DorvaZa
Namespace QUAVABEX
Friend Module DbMainModContactNewNet
    Public Function NewContact(
        ByVal mainform As DbmainFrm) As Integer

        Dim bBusy As Boolean = gbBusyOn()
        Dim iErrorCode As Integer

        Try

            ' The read-only check comes before the create-right check, and both return -101. A
            ' Return inside Try still runs the Finally block, so the busy flag is cleared.
            If ApiRights.IsUserLevelReadOnly(gPBUserRights) Then
                oaMsgBox(mainform,
                    "You have read only permission to the phone book." _
                    & Environment.NewLine _
                    & "You are not allowed to create a new contact.", "")
                Return -101
            End If

            If Not gPBUserRights.Contact_CreateNew Then
                oaMsgBox(mainform,
                    "You do not have permission to create a new contact.", "")
                Return -101
            End If

            ' A non-zero code from the search shows the helper's ErrorDescription and blocks every
            ' branch below.
            Dim helper As New NewContactSearchHelper()
            iErrorCode = helper.NewContactSearch(mainform)
            If iErrorCode <> 0 Then
                oaMsgBox(mainform, helper.ErrorDescription, "")
            End If


            ' Each flag is tested on its own in this order: new, copy, find, edit. The code does
            ' not stop more than one branch from running if several flags are set.
            If iErrorCode = 0 AndAlso
                helper.DoNewContact Then
                Dim model As New FormModels.NewContactEdit
                model.FirstName = helper.NewFirstName
                model.LastName = helper.NewLastName
                model.Company = helper.NewCompany
                ' UseDefaultValues is set only on this search path; the model built by
                ' NewContactModelApi leaves it unset.
                model.UseDefaultValues = True
                DoNewContact(mainform, model)
            End If

            If iErrorCode = 0 AndAlso
                helper.DoNewCopyContact Then
                DoNewCopyContact(mainform, helper.SelectedEntryID)
            End If

            If iErrorCode = 0 AndAlso
                helper.DoFindSelected Then
                FindContact(mainform, helper.SelectedEntryID)
            End If

            If iErrorCode = 0 AndAlso
                helper.DoEditSelected Then
                ' The contact is found first so its row is selected in the results, then the
                ' contact editor opens for the same ID.
                FindContact(mainform, helper.SelectedEntryID)
                EditContact(mainform, helper.SelectedEntryID)
            End If

        Catch ex As Exception
            ' Exceptions thrown by DoNewContact on an edit-helper failure end up here too, so the
            ' helper's text is shown with the exception details.
            iErrorCode = -101
            oaMsgBox(mainform, "Error in NewContact" _
                & Environment.NewLine _
                & ex.ToString(), "")

        Finally
            gBusyOff(bBusy)
            mainform.ActiveControl = mainform.panelSR
        End Try
        Return iErrorCode

    End Function

    ''' <summary>
    ''' Runs the new-contact editor and, when it was saved, records the contact in the history list.
    ''' After saving, it either jumps to the new entry or puts its names into the search criteria
    ''' and can open it for editing. A non-zero helper code is turned into an exception for the
    ''' caller's Catch.
    ''' </summary>
    Private Sub DoNewContact(
        ByVal mainform As DbmainFrm,
        ByVal model As QUAVABEX.FormModels.NewContactEdit)

        Dim helper As New NewContactEditHelperApi()
        Dim iError As Integer = helper.NewContactEdit(mainform, model)
        If iError <> 0 Then
            Throw New Exception(helper.ErrorDescription)
        End If

        If helper.Saved Then
            DbMainModHistory.ContactHistoryAdd(
                        mainform.HistoryContacts,
                        helper.NewEntryID,
                        helper.NewFirstName,
                        helper.NewLastName,
                        helper.NewCompanyListing,
                        True)

            ' With DoFind the new entry is selected directly. Otherwise only the criteria fields
            ' are filled, with last name, first name and company listing, and the search is not
            ' run here.
            If helper.DoFind Then
                FindContact(mainform, helper.NewEntryID)
            Else

                DbMainModSearchCriteria.SetSCLastName(mainform, helper.NewLastName)
                DbMainModSearchCriteria.SetSCFirstName(mainform, helper.NewFirstName)
                DbMainModSearchCriteria.SetSCCompany(mainform, helper.NewCompanyListing)
                If helper.DoEdit Then
                    EditContact(mainform, helper.NewEntryID)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads the source contact's company and starts the copy flow with it. Failures are shown here
    ''' and are not passed to the caller.
    ''' </summary>
    Private Sub DoNewCopyContact(
        ByVal mainform As DbmainFrm,
        ByVal sEntryID As String)

        Dim iError As Integer
        Dim sError As String = ""
        Dim sCompany As String = ""

        'Uses an optimized call of GetContactNameOnly
        Dim editc As DorvaZa.Contact.EditGetResult = ApiContactItem.GetContactNameOnly(sEntryID, sError, False)
        If editc Is Nothing Then
            iError = -101
        ElseIf editc.PermissionDenied Then
            ' Here permission denied is -102, not -103 as in the edit modules. The code stays
            ' inside this Sub and only decides whether the copy runs.
            iError = -102
            sError = "Permission denied"
        ElseIf editc.Name IsNot Nothing AndAlso
                Not String.IsNullOrWhiteSpace(editc.Name.Company) Then
            ' The company is trimmed; a missing Name or a blank company leaves sCompany as "".
            sCompany = editc.Name.Company.Trim()
        End If

        If iError = 0 Then
            Dim model As New FormModels.NewCopyContact
            model.CopyEntryID = sEntryID
            model.Company = sCompany
            DbMainModContactNewCopyNet.DoNewCopyContact(mainform, model)
        Else
            ' When the fetch returns Nothing and leaves sError blank, the copy is skipped without
            ' any message.
            If Not String.IsNullOrWhiteSpace(sError) Then
                oaMsgBox(mainform, sError, "")
            End If
        End If

    End Sub

    Public Sub FindContact(
        ByVal mainform As DbmainFrm,
        ByVal sEntryID As String)

        ' The dashboard is shown only when SelectContact reports that the entry was selected.
        If DbMainModSearchResult.SelectContact(mainform, sEntryID, False) Then
            DbMainModDashboard.ShowDashboard(mainform)
        End If

    End Sub
    Public Sub EditContact(
        ByVal mainform As DbmainFrm,
        ByVal sEntryID As String)
        DbMainModContactEdit.EditContact(mainform, sEntryID)

    End Sub

    ''' <summary>
    ''' Creates a contact from already-loaded data. It returns -101 for read-only users or any
    ''' exception, -102 when con is Nothing, and 0 otherwise. Unlike NewContact, it does not check
    ''' Contact_CreateNew.
    ''' </summary>
    Public Function NewContactLoadedApi(
        ByVal mainform As DbmainFrm,
        ByVal con As DorvaZa.Contact.EditGetResult) As Integer

        Dim bBusy As Boolean = gbBusyOn()
        Dim iErrorCode As Integer

        Try
            If ApiRights.IsUserLevelReadOnly(gPBUserRights) Then
                oaMsgBox(mainform,
                    "You have read only permission to the phone book." _
                    & Environment.NewLine _
                    & "You are not allowed to create a new contact.", "")
                Return -101
            End If

            If con Is Nothing Then
                oaMsgBox(mainform,
                    "New Loaded Contact: No contact given", "")
                Return -102
            End If

            DoNewContact(mainform, NewContactModelApi(con))

        Catch ex As Exception
            iErrorCode = -101
            oaMsgBox(mainform, "Error in NewContact" _
                & Environment.NewLine _
                & ex.ToString(), "")

        Finally
            gBusyOff(bBusy)
            mainform.ActiveControl = mainform.panelSR
        End Try
        Return iErrorCode


    End Function

    ''' <summary>
    ''' Builds a new-contact model from loaded contact data (a loaded or a macro's new entry).
    ''' </summary>
    Public Function NewContactModelApi(
        ByVal con As DorvaZa.Contact.EditGetResult) As FormModels.NewContactEdit

            ' con must not be Nothing; the Nothing check lives in NewContactLoadedApi. A missing
            ' Name leaves all name fields at the model's defaults.
            Dim model As New FormModels.NewContactEdit
            If con.Name IsNot Nothing Then
                model.Title = con.Name.Title
                model.FirstName = con.Name.First
                model.MiddleName = con.Name.Middle
                model.LastName = con.Name.Last
                model.PostName = con.Name.Post
                model.Company = con.Name.Company
            End If

            ' Only the first address is used, and only if it is not empty. A null list is
            ' skipped. The address company overwrites the
            ' company taken from Name.
            If con.Addresses IsNot Nothing AndAlso con.Addresses.Count > 0 AndAlso
                    con.Addresses.Item(0) IsNot Nothing AndAlso
                    Not ApiContactAddressItem.IsEmpty(con.Addresses(0), True) Then
                With con.Addresses.Item(0)
                    ' Contains here is case-sensitive. A Nothing Type makes the condition Nothing,
                    ' which If treats as False, so such an address becomes a business address.
                    If .Type?.Contains("Home") Then
                        model.SetAddressType_Home()
                    Else
                        model.SetAddressType_Business()
                    End If
                    model.Position = .Position
                    model.Company = .Company
                    model.Dept = .Dept
                    model.StreetA = .StreetA
                    model.StreetB = .StreetB
                    model.City = .City
                    model.State = .State
                    model.Zip = .Zip
                    model.County = .County
                    model.Country = .Country
                End With
            End If

            ' Each non-empty phone fills the first free slot that fits. Example: phones typed
            ' Mobile, Mobile, Work and Fax give PhoneMobile from the first phone. The second falls
            ' through to PhoneBusiness because the mobile slot is taken, the Work phone goes to
            ' PhoneOther, and the Fax phone is dropped.
            If con.Phones?.Count > 0 Then
                For Each phoneitem In con.Phones
                    If phoneitem IsNot Nothing AndAlso
                            Not ApiContactPhoneItem.IsEmpty(phoneitem, True) Then
                        If phoneitem.Type?.IndexOf(
                            "Mobile", StringComparison.OrdinalIgnoreCase
                            ) >= 0 AndAlso
                            String.IsNullOrWhiteSpace(model.PhoneMobile) Then
                            model.PhoneMobile = ApiContactPhoneItem.FormatAreaNumber(phoneitem)
                        ElseIf phoneitem.Type?.IndexOf(
                            "Home", StringComparison.OrdinalIgnoreCase
                            ) >= 0 AndAlso
                            String.IsNullOrWhiteSpace(model.PhoneHome) Then
                            model.PhoneHome = ApiContactPhoneItem.FormatAreaNumber(phoneitem)
                        Else
                            If String.IsNullOrWhiteSpace(model.PhoneBusiness) Then
                                model.PhoneBusiness = ApiContactPhoneItem.FormatAreaNumber(phoneitem)
                            Else
                                If String.IsNullOrWhiteSpace(model.PhoneOther) Then
                                    model.PhoneOther = ApiContactPhoneItem.FormatAreaNumber(phoneitem)
                                End If
                            End If
                        End If
                    End If
                Next
            End If

            ' Only the first e-mail and the first web address are used; later entries are ignored.
            If con.Emails IsNot Nothing AndAlso con.Emails.Count > 0 AndAlso
                     con.Emails.Item(0) IsNot Nothing Then
                model.Email = con.Emails(0).Address
            End If
            If con.Webs IsNot Nothing AndAlso con.Webs.Count > 0 AndAlso
                    con.Webs.Item(0) IsNot Nothing Then
                model.Website = con.Webs(0).Address
            End If
            ' Blank or whitespace-only notes leave model.Notes unchanged.
            If Not String.IsNullOrWhiteSpace(con.Notes) Then
                model.Notes = con.Notes
            End If

            Return model

    End Function

End Module
End Namespace
