' Runs group changes of address, email domain, phone number and website across many contacts
' through the web API. The four entry subs follow the same sequence: check the group-change right,
' collect criteria from a dialog, run an exact search, optionally narrow the hits to the main
' form's current search result, list them and ask twice for confirmation, then send one change
' request per contact under a stoppable progress form and report how many changed. The address and
' phone subs first load the selected contact so their dialog can be filled from it. A single
' bCancel flag carries each step's outcome forward, so once it is set every later step is skipped
' but the closing cleanup still runs. Private helpers load a contact, filter hits, build the
' confirmation list, format names and report the final count.
Namespace QUAVABEX
Module DbMainModGroupChangeApi

    Public Sub GroupAddressChangeApi(ByVal mainform As DbmainFrm)
        ' Under Resume Next a runtime error moves on to the following statement; no step returns
        ' early, so the cleanup block at the end of the sub runs on every path, including
        ' cancellation.
        On Error Resume Next

        Cursor.Current = Cursors.WaitCursor
        ' The value gbBusyOn returns is kept so that gBusyOff can receive it during cleanup.
        Dim bWasBusy As Boolean = gbBusyOn()

        Dim bCancel As Boolean

        ' Without the group-change right, bCancel is set here and every later block, each guarded
        ' by bCancel = False, is skipped.
        If gPBUserRights.Contact_GroupChange = False Then
            Dim sWarnInfo = "You do not have permission to use this feature." & Environment.NewLine &
                            "Contact your network administrator for more information."
            bCancel = True
            oaMsgBox(mainform, sWarnInfo)
        End If

        Dim result As DorvaZa.Contact.EditGetResult = Nothing
        Dim entryid As String = Nothing
        If bCancel = False Then
            ' The contact highlighted in the search display seeds the dialog, and its ID is kept
            ' to detect later whether the batch changed the contact on screen.
            entryid = mainform.SRDisplay.ActiveEntryID
            If AccGuidHelper.IsValidGuidAndNotNullGuid(entryid) = False Then
                oaMsgBox(mainform, "You must select a contact.")
                bCancel = True
            Else
                ' A nonzero code covers a failed API call, a denied permission (-199) and a thrown
                ' exception (-101), all reported with the same message.
                Dim err As Integer = GetContactAddressApi(entryid, result)
                If err <> 0 Then
                    oaMsgBox(mainform, "Unable to get the selected contact.")
                    bCancel = True
                End If
            End If
        End If

        Dim bDoAll As Boolean
        Dim fromItem As DorvaZa.Contact.AddressItem = Nothing
        Dim toItem As DorvaZa.Contact.AddressItem = Nothing
        Dim selectFromItem As DorvaZa.Contact.AddressItem = Nothing
        Dim selectToItem As DorvaZa.Contact.AddressItem = Nothing

        If bCancel = False Then
            Using form As New frmGroupChangeAddressApi
                With form
                    ' The dialog is filled from the loaded contact, and the wait cursor is reset
                    ' before the modal dialog opens.
                    .SetupForm(result)
                    Cursor.Current = Cursors.Default
                    .ShowDialog(mainform)
                    ' The four address items are only created and read when the user confirms with
                    ' OK, so on cancel they stay Nothing and the search block below is skipped.
                    bCancel = Not .bOK
                    If bCancel = False Then
                        fromItem = New DorvaZa.Contact.AddressItem
                        .GetFromData(fromItem)
                        toItem = New DorvaZa.Contact.AddressItem
                        .GetToData(toItem)
                        selectFromItem = New DorvaZa.Contact.AddressItem
                        .GetSelectFrom(selectFromItem)
                        selectToItem = New DorvaZa.Contact.AddressItem
                        .GetSelectTo(selectToItem)
                        ' When bDoAll is set, the search result is not narrowed to the entries
                        ' currently listed in the main form.
                        bDoAll = .bDoAll
                    End If
                End With
            End Using
        End If

        Dim sCurrentEntryIDs As List(Of String) = Nothing
        If bCancel = False AndAlso bDoAll = False Then
            ' The IDs of the current search result restrict which found contacts are changed; an
            ' empty or missing list stops the operation instead of matching nothing.
            sCurrentEntryIDs = mainform.CurrentSREidList
            If sCurrentEntryIDs Is Nothing OrElse sCurrentEntryIDs.Count = 0 Then
                oaMsgBox(mainform, "The current search result is empty")
                bCancel = True
            End If
        End If

        Dim CGcontacts As List(Of DorvaZa.PBSearch.ContactItem) = Nothing
        If bCancel = False Then
            'set up search request
            Dim searchReq As New DorvaZa.PBSearch.ExactAddressRequest
            searchReq.aid = ApiCredentials.gApiAid
            searchReq.sid = ApiCredentials.gApiSid
            searchReq.tzid = TimeZoneInfo.Local.Id
            ' Each Use flag is true only when the matching field of selectFromItem is non-empty,
            ' while the value to match comes from fromItem; e.g. with only selectFromItem.City
            ' filled, UseCity is the only flag set and fromItem.City is the sole criterion sent.
            searchReq.UseType = Not String.IsNullOrEmpty(selectFromItem.Type)
            searchReq.Type = fromItem.Type
            searchReq.UseCompany = Not String.IsNullOrEmpty(selectFromItem.Company)
            searchReq.Company = fromItem.Company
            searchReq.UseDept = Not String.IsNullOrEmpty(selectFromItem.Dept)
            searchReq.Dept = fromItem.Dept
            searchReq.UsePosition = Not String.IsNullOrEmpty(selectFromItem.Position)
            searchReq.Position = fromItem.Position
            searchReq.UseStreetA = Not String.IsNullOrEmpty(selectFromItem.StreetA)
            searchReq.StreetA = fromItem.StreetA
            searchReq.UseStreetB = Not String.IsNullOrEmpty(selectFromItem.StreetB)
            searchReq.StreetB = fromItem.StreetB
            searchReq.UseCity = Not String.IsNullOrEmpty(selectFromItem.City)
            searchReq.City = fromItem.City
            searchReq.UseState = Not String.IsNullOrEmpty(selectFromItem.State)
            searchReq.State = fromItem.State
            searchReq.UseZip = Not String.IsNullOrEmpty(selectFromItem.Zip)
            searchReq.Zip = fromItem.Zip
            searchReq.UseCountry = Not String.IsNullOrEmpty(selectFromItem.Country)
            searchReq.Country = fromItem.Country
            searchReq.UseCounty = Not String.IsNullOrEmpty(selectFromItem.County)
            searchReq.County = fromItem.County
            ' DoAction returns 0 on success; on any other code the HTTP error message is shown and
            ' the operation stops.
            Dim action As New OaApiClient.PBSearch.ExactAddress(ApiHttpClient.gApiHttpClient)
            If action.DoAction(searchReq) <> 0 Then
                'call failed
                bCancel = True
                oaMsgBox(mainform, action.HttpError.Message, "")
            Else
                'call succeeded
                Dim searchResult = action.ResultObject
                If searchResult.PermissionDenied Then
                    'permission denied
                    bCancel = True
                    oaMsgBox(mainform, "Permission denied")
                Else
                    ' With a null Contacts list the null-conditional comparison yields Nothing,
                    ' which If treats as false; otherwise CGcontacts ends up referring to the
                    ' result's own list, so the filtering below changes that list in place.
                    If searchResult.Contacts?.Count > 0 Then
                        For Each contactitem In searchResult.Contacts
                            'stash result
                            CGcontacts = searchResult.Contacts
                        Next
                    End If
                End If
            End If

            ' The nullable flag is Nothing when no list came back and False when it is empty;
            ' filtering only runs when there are hits and the current-result ID list is non-empty,
            ' which happens only when bDoAll is off.
            Dim bHasItems? As Boolean = CGcontacts?.Count > 0
            If bHasItems OrElse bHasItems Is Nothing Then
                If sCurrentEntryIDs?.Count > 0 AndAlso bHasItems Then
                    RemoveAll(CGcontacts, sCurrentEntryIDs)
                End If
            End If

            ' This catches both a search with no hits and hits that were all removed because none
            ' appear in the current search result.
            If CGcontacts Is Nothing OrElse CGcontacts.Count = 0 Then
                bCancel = True
                oaMsgBox(mainform, "No contacts were found that match your request.")
            End If
        End If

        If bCancel = False Then
            ' First confirmation lists the contacts found; the second prompt below asks once more
            ' before anything is sent.
            bCancel = Not GroupChangePromptApi(mainform, CGcontacts)
        End If
        If bCancel = False Then
            bCancel = Not oaMsgBoxYesNo(mainform, "You are about to change the addresses of the contacts." & Environment.NewLine & Environment.NewLine &
                        "Are you sure you want to do this?")
        End If

        Dim iSuccessCount As Integer
        Dim bActiveContactChanged As Boolean
        ' Declared at sub level, so it keeps the ID of the last contact sent after the loop ends.
        Dim newentryid As String

        If bCancel = False Then
            Cursor.Current = Cursors.WaitCursor
            ' The count is fixed before the loop; the list is not changed while requests are sent.
            Dim iCount As Integer = CGcontacts.Count
            Using waitform As New frmStopPercent
                ' The progress form stays open through the loop and offers a Stop that is checked
                ' before each contact.
                waitform.Text = "Group Change Address"
                waitform.SetMessage("")
                waitform.PercentOn()
                waitform.StartModalSim(mainform)
                For i As Integer = 0 To iCount - 1
                    ' Stopping skips all remaining contacts; they are not sent and count as
                    ' unchanged in the final message.
                    If waitform.Stopped Then Exit For
                    ' Progress is set from the zero-based index before contact i is sent, with the
                    ' total as the denominator.
                    waitform.SetPercent(i, iCount, False)
                    newentryid = CGcontacts(i).EntryID

                    Dim apicall_req As New DorvaZa.Contact.ChangeAddressRequest
                    apicall_req.aid = ApiCredentials.gApiAid
                    apicall_req.sid = ApiCredentials.gApiSid
                    apicall_req.tzid = TimeZoneInfo.Local.Id
                    apicall_req.EntryID = newentryid
                    ' The same four items go with every contact's request; each contact is changed
                    ' by its own call, so one failure does not affect the others.
                    apicall_req.FromItem = fromItem
                    apicall_req.ToItem = toItem
                    apicall_req.SelectFromItem = selectFromItem
                    apicall_req.SelectToItem = selectToItem
                    Dim apiaction_call As New OaApiClient.Contact.ChangeAddress(ApiHttpClient.gApiHttpClient)
                    ' A failed call, a denied permission or IsChanged = False all count as not
                    ' changed. No message is shown per contact; only the final count reflects it.
                    ' The code stays nonzero when the call raises an error under Resume Next.
                    Dim iRetc As Integer = -1
                    iRetc = apiaction_call.DoAction(apicall_req)
                    If iRetc = 0 Then
                        'call succeeded
                        Dim apicall_result = apiaction_call.ResultObject
                        If apicall_result.PermissionDenied = False Then
                            If apicall_result.IsChanged Then
                                ' Only a contact the server reports as changed has its cached
                                ' column data cleared, so the display reloads its new values.
                                mainform.SRDisplay.ClearEntryColumnDataCacheAll(newentryid)
                                iSuccessCount += 1
                                ' entryid is the contact that was active when the command started;
                                ' matching it means the on-screen contact was changed.
                                If entryid = newentryid Then bActiveContactChanged = True
                            End If
                        End If
                    End If
                Next i
                waitform.StopModalSim()
                waitform.Close()
            End Using
            If bActiveContactChanged Then
                ' The dashboard is refreshed once after the whole batch, and only when the active
                ' contact was among those changed.
                Dashboard_LoadData(mainform, True, , , "")
            End If
            Cursor.Current = Cursors.Default
            ' The total found is passed rather than the number processed, so contacts skipped by
            ' Stop show up as not changed; e.g. 7 changed out of 10 gives the partial-change
            ' message.
            GroupChangeFinalMsg(mainform, iSuccessCount, CGcontacts.Count)
        End If

        ' Cleanup runs whether the operation finished, was cancelled or hit an error under Resume
        ' Next; it restores the busy state, cursor, focus and main form enablement.
        mainform.MessageHide()
        mainform.ActiveControl = mainform.panelSR
        gBusyOff(bWasBusy)
        Cursor.Current = Cursors.Default
        mainform.Enabled = True

    End Sub

    ''' <summary>
    ''' Narrows the search hits to the current search result.
    ''' </summary>
    Private Sub RemoveAll(contacts As List(Of DorvaZa.PBSearch.ContactItem), ids As List(Of String))
        ' Keeps only contacts whose EntryID appears in ids and removes the rest in place; each
        ' lookup scans the ID list, so the work grows with the product of both sizes.
        contacts.RemoveAll(Function(p) Not ids.Contains(p.EntryID))
    End Sub

    ''' <summary>
    ''' Loads one contact with its addresses; returns 0 on success, the nonzero code from DoAction
    ''' on call failure, -199 when permission is denied and -101 when an exception is thrown.
    ''' </summary>
    Private Function GetContactAddressApi(sEntryID As String, ByRef result As DorvaZa.Contact.EditGetResult) As Integer
        Dim iRetc As Integer = 0
        Try
            Dim req As New DorvaZa.Contact.EditGetRequest
            req.aid = ApiCredentials.gApiAid
            req.sid = ApiCredentials.gApiSid
            req.tzid = TimeZoneInfo.Local.Id
            req.EntryID = sEntryID
            ' Only the address part of the contact is requested.
            req.GetAddress = True
            Dim action As New OaApiClient.Contact.EditGet(ApiHttpClient.gApiHttpClient)
            iRetc = action.DoAction(req)
            If iRetc = 0 Then
                ' result is handed back through the ByRef argument even when permission is denied,
                ' but the caller treats any nonzero code as failure.
                result = action.ResultObject
                If result.PermissionDenied Then
                    iRetc = -199 'permission denied
                Else
                    With result
                        ' Name and Addresses are replaced with empty instances when missing, so
                        ' callers get non-null values.
                        If .Name Is Nothing Then .Name = New DorvaZa.Contact.NameItem
                        If .Addresses Is Nothing Then .Addresses = New List(Of DorvaZa.Contact.AddressItem)
                    End With
                End If
            End If
        Catch ex As Exception
            iRetc = -101 'client communication error
        End Try
        Return iRetc
    End Function

    ''' <summary>
    ''' Builds the confirmation text from the contacts list and returns True when the user answers
    ''' Yes.
    ''' </summary>
    Private Function GroupChangePromptApi(ByVal mainform As DbmainFrm, contacts As List(Of DorvaZa.PBSearch.ContactItem)) As Boolean
        Dim sMsg As String
        sMsg = "Number of contacts found: " & contacts.Count.ToString & Environment.NewLine & Environment.NewLine &
            "Would you like to change the contacts?" & Environment.NewLine & Environment.NewLine

        ' iShowCount is the last zero-based index to list.
        Dim iShowCount As Integer = contacts.Count - 1
        ' A long list is capped: with 150 contacts iShowCount starts at 149, becomes 100, so
        ' indices 0 to 100 (101 names) are listed; with 105 contacts iShowCount stays 104 and all
        ' 105 are listed.
        If iShowCount >= 110 Then iShowCount = 100

        For i As Integer = 0 To iShowCount
            With contacts(i)
                sMsg = sMsg & myFormatName(.FirstName, .LastName, .Company) & Environment.NewLine
            End With
        Next

        ' True only after capping; with 150 contacts the tail reads "plus 49 more" (150 - 100 -
        ' 1).
        If iShowCount < contacts.Count - 1 Then
            sMsg = sMsg & Environment.NewLine & "plus " & (contacts.Count - iShowCount - 1).ToString & " more" & Environment.NewLine
        End If

        Return ShowMsgBoxYesNo(mainform, sMsg, "Group Change")
    End Function

    ''' <summary>
    ''' Builds one display line per contact for the confirmation list.
    ''' </summary>
    Private Function myFormatName(sFirst As String, sLast As String, sCompany As String) As String
        On Error Resume Next

        ' First and last name joined and trimmed; e.g. "Ann" and "" give "Ann", and two empty
        ' names give "", which falls back to the company.
        Dim s As String = (sFirst & " " & sLast).Trim
        If s.Length = 0 Then
            ' A company of Nothing makes Trim raise; under Resume Next the assignment is skipped,
            ' s stays empty and "no name" is used.
            s = sCompany.Trim
            If s.Length = 0 Then
                s = "no name"
            End If
        Else
            ' When a person name exists the company is appended, e.g. "Ann Lee - Acme"; a blank or
            ' missing company adds nothing.
            If Not String.IsNullOrWhiteSpace(sCompany) Then
                s = s & " - " & sCompany
            End If
        End If
        Return s
    End Function

    Private Sub GroupChangeFinalMsg(mainform As DbmainFrm, iSuccessCount As Integer, iContactCount As Integer)
        Dim sMsg As String
        ' Fewer successes than contacts gives the partial message, e.g. "3 out of 5"; otherwise
        ' the total is reported as changed.
        If iSuccessCount < iContactCount Then
            sMsg = "Not all contacts were changed." & Environment.NewLine & Environment.NewLine &
                iSuccessCount.ToString & " out of " & iContactCount.ToString & " sucessfully changed."
        Else
            sMsg = "Changes Complete" & Environment.NewLine & Environment.NewLine &
                iContactCount.ToString & " sucessfully changed."
        End If

        oaMsgBox(mainform, sMsg)

    End Sub

    Sub GroupEmailDomainChangeApi(ByVal mainform As DbmainFrm)
        ' Any runtime error jumps to L1, which shows the error text and resumes at L0 so the same
        ' cleanup runs as on a normal exit.
        On Error GoTo L1

        Cursor.Current = Cursors.WaitCursor
        Dim bWasBusy As Boolean = gbBusyOn()
        Dim bCancel As Boolean

        If gPBUserRights.Contact_GroupChange = False Then
            Dim sWarnInfo = "You do not have permission to use this feature." & Environment.NewLine &
                "Contact your network administrator for more information."
            bCancel = True
            oaMsgBox(mainform, sWarnInfo)
        End If

        ' Both domains stay empty unless the dialog is confirmed, and they are only used after
        ' that.
        Dim sOldDom As String = ""
        Dim sNewDom As String = ""
        Dim bDoAll As Boolean
        If bCancel = False Then
            Using form As New frmGroupChangeEmailApi
                With form
                    ' Unlike the address and phone commands, no contact is loaded first; the
                    ' dialog starts empty.
                    .SetupForm("")
                    Cursor.Current = Cursors.Default
                    .ShowDialog(mainform)
                    bCancel = Not .bOK
                    If bCancel = False Then
                        sOldDom = .DomainFrom
                        sNewDom = .DomainTo
                        ' bDoAll decides whether the hits are narrowed to the current search
                        ' result, as in the other group changes.
                        bDoAll = .bDoAll
                    End If
                End With
            End Using
        End If

        Dim sCurrentEntryIDs As List(Of String) = Nothing
        If bCancel = False AndAlso bDoAll = False Then
            sCurrentEntryIDs = mainform.CurrentSREidList
            If sCurrentEntryIDs Is Nothing OrElse sCurrentEntryIDs.Count = 0 Then
                oaMsgBox(mainform, "The current search result is empty")
                bCancel = True
            End If
        End If

        Dim cgcontacts As List(Of DorvaZa.PBSearch.ContactItem) = Nothing
        If bCancel = False Then
            Dim request As New DorvaZa.PBSearch.ExactDomainRequest
            request.aid = ApiCredentials.gApiAid
            request.sid = ApiCredentials.gApiSid
            request.tzid = TimeZoneInfo.Local.Id
            ' The search looks for contacts with the old email domain; the dialog's from-domain is
            ' the only criterion.
            request.EmailDomain = sOldDom
            Dim action As New OaApiClient.PBSearch.ExactDomain(ApiHttpClient.gApiHttpClient)
            If action.DoAction(request) <> 0 Then
                'call failed
                bCancel = True
                oaMsgBox(mainform, action.HttpError.Message, "")
            Else
                'call succeeded
                Dim result = action.ResultObject
                If result.PermissionDenied Then
                    'permission denied
                    bCancel = True
                    oaMsgBox(mainform, "Permission denied", "")
                Else
                    ' Same null-safe check as in the address change: a missing list counts as no
                    ' hits, and cgcontacts refers to the result's list.
                    If result.Contacts?.Count > 0 Then
                        For Each contactitem In result.Contacts
                            'stash result
                            cgcontacts = result.Contacts
                        Next
                    End If
                End If
            End If

            ' Filtering to the current result only happens when there are hits and an ID list was
            ' collected.
            Dim bHasItems? As Boolean = cgcontacts?.Count > 0
            If bHasItems OrElse bHasItems Is Nothing Then
                If sCurrentEntryIDs?.Count > 0 AndAlso bHasItems Then
                    RemoveAll(cgcontacts, sCurrentEntryIDs)
                End If
            End If

            If cgcontacts Is Nothing OrElse cgcontacts.Count = 0 Then
                bCancel = True
                oaMsgBox(mainform, "No contacts were found that match your request.", "")
            End If
        End If

        If bCancel = False Then
            bCancel = Not GroupChangePromptApi(mainform, cgcontacts)
        End If
        If bCancel = False Then
            bCancel = Not oaMsgBoxYesNo(mainform, "You are about to change the emails of the contacts." & Environment.NewLine & Environment.NewLine &
                        "Are you sure you want to do this?")
        End If
        If bCancel = False Then
            Cursor.Current = Cursors.WaitCursor
            Dim iCount As Integer = cgcontacts.Count
            ' The active contact is read here, just before the loop, rather than at the start as
            ' in the address and phone commands.
            Dim entryid As String = mainform.SRDisplay.ActiveEntryID
            Dim iSuccessCount As Integer
            Dim bActiveContactChanged As Boolean

            Using form As New frmStopPercent
                form.Text = "Group Change Email"
                form.SetMessage("")
                form.PercentOn()
                form.StartModalSim(mainform)
                For i As Integer = 0 To iCount - 1
                    If form.Stopped Then Exit For
                    form.SetPercent(i, iCount, False)
                    Dim newentryid As String = cgcontacts(i).EntryID

                    Dim apicall_req As New DorvaZa.Contact.ChangeEmailRequest
                    apicall_req.aid = ApiCredentials.gApiAid
                    apicall_req.sid = ApiCredentials.gApiSid
                    apicall_req.tzid = TimeZoneInfo.Local.Id
                    apicall_req.EntryID = newentryid
                    ' Every contact gets the same from and to domains; the server decides per
                    ' contact whether anything changed.
                    apicall_req.FromDomain = sOldDom
                    apicall_req.ToDomain = sNewDom
                    Dim apiaction_call As New OaApiClient.Contact.ChangeEmail(ApiHttpClient.gApiHttpClient)
                    If apiaction_call.DoAction(apicall_req) = 0 Then
                        'call succeeded
                        Dim apicall_result = apiaction_call.ResultObject
                        If apicall_result.PermissionDenied = False Then
                            If apicall_result.IsChanged Then
                                mainform.SRDisplay.ClearEntryColumnDataCacheAll(newentryid)
                                ' Only calls that succeed, are permitted and report IsChanged are
                                ' counted; failures are silent and only lower the final count.
                                iSuccessCount += 1
                                If entryid = newentryid Then bActiveContactChanged = True
                            End If
                        End If
                    End If
                Next i
                form.StopModalSim()
                form.Close()
            End Using
            If bActiveContactChanged Then
                Dashboard_LoadData(mainform, True, , , "")
            End If
            Cursor.Current = Cursors.Default
            ' iCount is the total found, so contacts skipped by Stop are shown as not changed.
            GroupChangeFinalMsg(mainform, iSuccessCount, iCount)
        End If

' Cleanup switches to Resume Next so an error here cannot jump back into the handler.
L0:     On Error Resume Next
        mainform.MessageHide()
        mainform.ActiveControl = mainform.panelSR
        gBusyOff(bWasBusy)
        Cursor.Current = Cursors.Default
        mainform.Enabled = True
        Exit Sub
' Err.Description still holds the error that caused the jump; Resume L0 then clears it and
' continues at the cleanup.
L1:     oaMsgBox(mainform, "Unexpected Error: " & Err.Description)
        Resume L0
    End Sub

    ''' <summary>
    ''' Group phone change, following the same steps as the address change but with phone items and
    ''' an exact phone search.
    ''' </summary>
    Public Sub GroupPhoneNumberChangeApi(ByVal mainform As DbmainFrm)
        On Error Resume Next

        Cursor.Current = Cursors.WaitCursor

        Dim bWasBusy As Boolean = gbBusyOn()

        Dim bCancel As Boolean
        If gPBUserRights.Contact_GroupChange = False Then
            Dim sWarnInfo = "You do not have permission to use this feature." & Environment.NewLine &
                "Contact your network administrator for more information."
            oaMsgBox(mainform, sWarnInfo)
            bCancel = True
        End If

        Dim result As DorvaZa.Contact.EditGetResult = Nothing
        Dim entryid As String = Nothing
        If bCancel = False Then
            ' The active contact must be a valid non-null GUID; it seeds the phone dialog and is
            ' compared with each changed contact.
            entryid = mainform.SRDisplay.ActiveEntryID
            If AccGuidHelper.IsValidGuidAndNotNullGuid(entryid) = False Then
                oaMsgBox(mainform, "You must select a contact.")
                bCancel = True
            Else
                ' Any nonzero code from loading the contact's phones, including permission denied,
                ' stops the operation.
                Dim err As Integer = GetContactPhoneApi(entryid, result)
                If err <> 0 Then
                    oaMsgBox(mainform, "Unable to get the selected contact.")
                    bCancel = True
                End If
            End If
        End If

        Dim bDoAll As Boolean
        Dim fromItem As DorvaZa.Contact.PhoneItem = Nothing
        Dim toItem As DorvaZa.Contact.PhoneItem = Nothing
        Dim selectFromItem As DorvaZa.Contact.PhoneItem = Nothing
        Dim selectToItem As DorvaZa.Contact.PhoneItem = Nothing

        If bCancel = False Then
            ' Presetting cancel means that if creating or showing the dialog raises under Resume
            ' Next before bOK is read, the operation stays cancelled.
            bCancel = True
            Using form As New frmGroupChangePhoneApi
                With form
                    .SetupForm(result)
                    Cursor.Current = Cursors.Default
                    .ShowDialog(mainform)
                    ' bOK then replaces the preset value, so confirming the dialog clears the
                    ' cancel flag again.
                    bCancel = Not .bOK
                    If bCancel = False Then
                        fromItem = New DorvaZa.Contact.PhoneItem
                        .GetFromData(fromItem)
                        toItem = New DorvaZa.Contact.PhoneItem
                        .GetToData(toItem)
                        selectFromItem = New DorvaZa.Contact.PhoneItem
                        .GetSelectFrom(selectFromItem)
                        selectToItem = New DorvaZa.Contact.PhoneItem
                        .GetSelectTo(selectToItem)
                        bDoAll = .bDoAll
                    End If
                End With
            End Using
        End If

        Dim sCurrentEntryIDs As List(Of String) = Nothing
        If bCancel = False AndAlso bDoAll = False Then
            sCurrentEntryIDs = mainform.CurrentSREidList
            If sCurrentEntryIDs Is Nothing OrElse sCurrentEntryIDs.Count = 0 Then
                oaMsgBox(mainform, "The current search result is empty")
                bCancel = True
            End If
        End If

        Dim CGcontacts As List(Of DorvaZa.PBSearch.ContactItem) = Nothing
        If bCancel = False Then
            'set up search request
            Dim searchReq As New DorvaZa.PBSearch.ExactPhoneRequest
            searchReq.aid = ApiCredentials.gApiAid
            searchReq.sid = ApiCredentials.gApiSid
            searchReq.tzid = TimeZoneInfo.Local.Id
            ' As with addresses, a non-empty selectFromItem field turns on its criterion and the
            ' matching fromItem field supplies the value; e.g. only AreaCode selected searches by
            ' fromItem.AreaCode alone.
            searchReq.UseType = Not String.IsNullOrEmpty(selectFromItem.Type)
            searchReq.Type = fromItem.Type
            searchReq.UseCountry = Not String.IsNullOrEmpty(selectFromItem.Country)
            searchReq.Country = fromItem.Country
            searchReq.UseAreaCode = Not String.IsNullOrEmpty(selectFromItem.AreaCode)
            searchReq.AreaCode = fromItem.AreaCode
            searchReq.UseNumber = Not String.IsNullOrEmpty(selectFromItem.Number)
            searchReq.Number = fromItem.Number
            searchReq.UseExtension = Not String.IsNullOrEmpty(selectFromItem.Extension)
            searchReq.Extension = fromItem.Extension
            Dim action As New OaApiClient.PBSearch.ExactPhone(ApiHttpClient.gApiHttpClient)
            If action.DoAction(searchReq) <> 0 Then
                'call failed
                bCancel = True
                oaMsgBox(mainform, action.HttpError.Message, "")
            Else
                'call succeeded
                Dim searchResult = action.ResultObject
                If searchResult.PermissionDenied Then
                    'permission denied
                    bCancel = True
                    oaMsgBox(mainform, "Permission denied", "")
                Else
                    ' A null or empty Contacts list leaves CGcontacts as Nothing, which the check
                    ' below reports as no matches.
                    If searchResult.Contacts?.Count > 0 Then
                        For Each contactitem In searchResult.Contacts
                            'stash result
                            CGcontacts = searchResult.Contacts
                        Next
                    End If
                End If
            End If

            Dim bHasItems? As Boolean = CGcontacts?.Count > 0
            If bHasItems OrElse bHasItems Is Nothing Then
                ' Narrowing to the current search result needs both hits and the collected ID
                ' list.
                If sCurrentEntryIDs?.Count > 0 AndAlso bHasItems Then
                    RemoveAll(CGcontacts, sCurrentEntryIDs)
                End If
            End If

            If CGcontacts Is Nothing OrElse CGcontacts.Count = 0 Then
                bCancel = True
                oaMsgBox(mainform, "No contacts were found that match your request.")
            End If
        End If

        If bCancel = False Then
            bCancel = Not GroupChangePromptApi(mainform, CGcontacts)
        End If
        If bCancel = False Then
            bCancel = Not oaMsgBoxYesNo(mainform, "You are about to change the phone numbers of the contacts." & Environment.NewLine & Environment.NewLine &
                        "Are you sure you want to do this?")
        End If

        Dim iSuccessCount As Integer
        Dim bActiveContactChanged As Boolean
        Dim newentryid As String

        If bCancel = False Then
            Cursor.Current = Cursors.WaitCursor
            ' The total is read once; the loop does not add or remove contacts.
            Dim iCount As Integer = CGcontacts.Count
            Using waitform As New frmStopPercent
                waitform.Text = "Group Change Phone"
                waitform.SetMessage("")
                waitform.PercentOn()
                waitform.StartModalSim(mainform)
                For i As Integer = 0 To iCount - 1
                    If waitform.Stopped Then Exit For
                    waitform.SetPercent(i, iCount, False)
                    ' Each contact's ID goes into its own ChangePhoneRequest, with the same four
                    ' phone items for all.
                    newentryid = CGcontacts(i).EntryID

                    Dim apicall_req As New DorvaZa.Contact.ChangePhoneRequest
                    apicall_req.aid = ApiCredentials.gApiAid
                    apicall_req.sid = ApiCredentials.gApiSid
                    apicall_req.tzid = TimeZoneInfo.Local.Id
                    apicall_req.EntryID = newentryid
                    apicall_req.FromItem = fromItem
                    apicall_req.ToItem = toItem
                    apicall_req.SelectFromItem = selectFromItem
                    apicall_req.SelectToItem = selectToItem
                    Dim apiaction_call As New OaApiClient.Contact.ChangePhone(ApiHttpClient.gApiHttpClient)
                    ' The code stays nonzero when the call raises an error under Resume Next.
                    Dim iRetc As Integer = -1
                    iRetc = apiaction_call.DoAction(apicall_req)
                    If iRetc = 0 Then
                        'call succeeded
                        Dim apicall_result = apiaction_call.ResultObject
                        If apicall_result.PermissionDenied = False Then
                            If apicall_result.IsChanged Then
                                ' Only a reported change clears the contact's cached columns and
                                ' counts toward success.
                                mainform.SRDisplay.ClearEntryColumnDataCacheAll(newentryid)
                                iSuccessCount += 1
                                ' A match with the contact active at the start triggers a single
                                ' dashboard refresh after the loop.
                                If entryid = newentryid Then bActiveContactChanged = True
                            End If
                        End If
                    End If
                Next i
                waitform.StopModalSim()
                waitform.Close()
            End Using
            If bActiveContactChanged Then
                Dashboard_LoadData(mainform, True, , , "")
            End If
            Cursor.Current = Cursors.Default
            ' Contacts skipped by Stop or that failed count against the total in the final
            ' message.
            GroupChangeFinalMsg(mainform, iSuccessCount, CGcontacts.Count)
        End If

        ' Reached on every path, so the busy state, cursor, focus and form enablement are always
        ' restored.
        mainform.MessageHide()
        mainform.ActiveControl = mainform.panelSR
        gBusyOff(bWasBusy)
        Cursor.Current = Cursors.Default
        mainform.Enabled = True

    End Sub

    ''' <summary>
    ''' Loads one contact with its phones; the return codes match the address loader: 0 success,
    ''' DoAction's code on failure, -199 permission denied, -101 on exception.
    ''' </summary>
    Private Function GetContactPhoneApi(sEntryID As String, ByRef result As DorvaZa.Contact.EditGetResult) As Integer
        Dim iRetc As Integer = 0
        Try
            Dim req As New DorvaZa.Contact.EditGetRequest
            req.aid = ApiCredentials.gApiAid
            req.sid = ApiCredentials.gApiSid
            req.tzid = TimeZoneInfo.Local.Id
            req.EntryID = sEntryID
            ' Only the phone part of the contact is requested.
            req.GetPhone = True
            Dim action As New OaApiClient.Contact.EditGet(ApiHttpClient.gApiHttpClient)
            iRetc = action.DoAction(req)
            If iRetc = 0 Then
                result = action.ResultObject
                With result
                    ' Exit Try leaves the whole Try block at once, so on denied permission Name
                    ' and Phones are not replaced with defaults.
                    If result.PermissionDenied Then
                        iRetc = -199 'permission denied
                        Exit Try
                    End If
                    If .Name Is Nothing Then .Name = New DorvaZa.Contact.NameItem
                    ' A missing phone list becomes an empty one, so callers get a non-null Phones.
                    If .Phones Is Nothing Then .Phones = New List(Of DorvaZa.Contact.PhoneItem)
                End With
            End If
        Catch ex As Exception
            iRetc = -101 'client communication error
        End Try
        Return iRetc
    End Function

    ''' <summary>
    ''' Group website change; any runtime error jumps to L1 and ends in the shared cleanup at L0.
    ''' </summary>
    Public Sub GroupWebpageChangeApi(ByVal mainform As DbmainFrm)
        On Error GoTo L1

        Cursor.Current = Cursors.WaitCursor

        Dim bWasBusy As Boolean = gbBusyOn()

        Dim bCancel As Boolean

        If gPBUserRights.Contact_GroupChange = False Then
            Dim sWarnInfo = "You do not have permission to use this feature." & Environment.NewLine &
                "Contact your network administrator for more information."
            oaMsgBox(mainform, sWarnInfo)
            bCancel = True
        End If

        Dim sCurUrl As String = ""
        Dim sNewUrl As String = ""
        ' bPartialMatch comes from the dialog's bDoReplace and drives both the search mode and the
        ' change mode.
        Dim bPartialMatch As Boolean
        Dim bDoAll As Boolean
        If bCancel = False Then
            Using form As New frmGroupChangeWebApi
                With form
                    ' No contact is loaded first; the dialog starts empty, as in the email change.
                    .SetupForm("")
                    Cursor.Current = Cursors.Default
                    .ShowDialog(mainform)
                    bCancel = Not .bOK
                    If bCancel = False Then
                        sCurUrl = .ValueFrom
                        sNewUrl = .ValueTo
                        bPartialMatch = .bDoReplace
                        bDoAll = .bDoAll
                    End If
                End With
            End Using
        End If

        Dim sCurrentEntryIDs As List(Of String) = Nothing
        If bCancel = False AndAlso bDoAll = False Then
            sCurrentEntryIDs = mainform.CurrentSREidList
            If sCurrentEntryIDs Is Nothing OrElse sCurrentEntryIDs.Count = 0 Then
                oaMsgBox(mainform, "The current search result is empty")
                bCancel = True
            End If
        End If

        Dim cgcontacts As List(Of DorvaZa.PBSearch.ContactItem) = Nothing
        If bCancel = False Then
            Dim request As New DorvaZa.PBSearch.ExactWebsiteRequest
            request.aid = ApiCredentials.gApiAid
            request.sid = ApiCredentials.gApiSid
            request.tzid = TimeZoneInfo.Local.Id
            ' The current URL is the only search criterion; with bPartialMatch set, the server is
            ' asked for sites containing it instead of an exact match.
            request.WebsiteUrl = sCurUrl
            request.DoContainingWebsiteUrl = bPartialMatch
            Dim action As New OaApiClient.PBSearch.ExactWebsite(ApiHttpClient.gApiHttpClient)
            If action.DoAction(request) <> 0 Then
                'call failed
                bCancel = True
                oaMsgBox(mainform, action.HttpError.Message, "")
            Else
                'call succeeded
                Dim result = action.ResultObject
                If result.PermissionDenied Then
                    'permission denied
                    bCancel = True
                    oaMsgBox(mainform, "Permission denied", "")
                Else
                    If result.Contacts?.Count > 0 Then
                        For Each contactitem In result.Contacts
                            'stash result
                            cgcontacts = result.Contacts
                        Next
                    End If
                End If
            End If

            Dim bHasItems? As Boolean = cgcontacts?.Count > 0
            If bHasItems OrElse bHasItems Is Nothing Then
                ' The hits are only narrowed when there are contacts and a current-result ID list
                ' was collected.
                If sCurrentEntryIDs?.Count > 0 AndAlso bHasItems Then
                    RemoveAll(cgcontacts, sCurrentEntryIDs)
                End If
            End If

            If cgcontacts Is Nothing OrElse cgcontacts.Count = 0 Then
                bCancel = True
                oaMsgBox(mainform, "No contacts were found that match your request.", "")
            End If
        End If

        If bCancel = False Then
            bCancel = Not GroupChangePromptApi(mainform, cgcontacts)
        End If
        If bCancel = False Then
            bCancel = Not oaMsgBoxYesNo(mainform, "You are about to change the websites of the contacts." & Environment.NewLine & Environment.NewLine &
                        "Are you sure you want to do this?")
        End If

        If bCancel = False Then
            ' The active contact is read just before the loop and used to decide whether the
            ' dashboard must be refreshed.
            Dim entryid As String = mainform.SRDisplay.ActiveEntryID
            Cursor.Current = Cursors.WaitCursor
            Dim iCount As Integer = cgcontacts.Count
            Dim iSuccessCount As Integer
            Dim bActiveContactChanged As Boolean

            Using form As New frmStopPercent
                form.Text = "Group Change Web"
                form.SetMessage("")
                form.PercentOn()
                form.StartModalSim(mainform)
                For i As Integer = 0 To iCount - 1
                    If form.Stopped Then Exit For
                    form.SetPercent(i, iCount, False)
                    Dim newentryid As String = cgcontacts(i).EntryID

                    Dim apicall_req As New DorvaZa.Contact.ChangeWebRequest
                    apicall_req.aid = ApiCredentials.gApiAid
                    apicall_req.sid = ApiCredentials.gApiSid
                    apicall_req.tzid = TimeZoneInfo.Local.Id
                    apicall_req.EntryID = newentryid
                    ' The same flag used for the search is sent with each change, so contacts
                    ' found by a partial match are also changed by partial replacement.
                    apicall_req.DoPartialReplace = bPartialMatch
                    apicall_req.FromValue = sCurUrl
                    apicall_req.ToValue = sNewUrl
                    Dim apiaction_call As New OaApiClient.Contact.ChangeWeb(ApiHttpClient.gApiHttpClient)
                    If apiaction_call.DoAction(apicall_req) = 0 Then
                        'call succeeded
                        Dim apicall_result = apiaction_call.ResultObject
                        If apicall_result.PermissionDenied = False Then
                            If apicall_result.IsChanged Then
                                mainform.SRDisplay.ClearEntryColumnDataCacheAll(newentryid)
                                ' Only a successful, permitted call reporting IsChanged counts;
                                ' every other outcome is silent and lowers the final count.
                                iSuccessCount += 1
                                If entryid = newentryid Then bActiveContactChanged = True
                            End If
                        End If
                    End If

                Next i
                form.StopModalSim()
                form.Close()
            End Using
            If bActiveContactChanged Then
                Dashboard_LoadData(mainform, True, , , "")
            End If
            Cursor.Current = Cursors.Default
            ' The total found is reported against the successes, so stopped or failed contacts
            ' appear in the partial-change message.
            GroupChangeFinalMsg(mainform, iSuccessCount, iCount)
        End If

' Errors during cleanup are ignored so each remaining restore step still runs.
L0:     On Error Resume Next
        mainform.MessageHide()
        mainform.ActiveControl = mainform.panelSR
        gBusyOff(bWasBusy)
        Cursor.Current = Cursors.Default
        mainform.Enabled = True
        Exit Sub
' The error text is shown once, then Resume L0 continues at the shared cleanup.
L1:     oaMsgBox(mainform, "Unexpected Error: " & Err.Description)
        Resume L0
    End Sub

End Module
End Namespace
