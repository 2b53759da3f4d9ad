' Builds and runs contact searches for the main phone-book window. It covers reference lookups,
' zip-distance searches, searches for contacts that share a field with the selected one, the two
' criteria-line searches, contact-link searches and jump-to-contact lookups. Most paths turn user
' input or a fetched contact into an AccItemIDs list of field-ID/data pairs. The data is wrapped
' in quotes with '*' wildcards and '!' negation, and the field ID may carry an ' OR', ' AND' or '
' NOTAND' suffix. That list goes to mainform.SRDisplay.SearchByCriteria, and around the call the
' display's folder scope is saved, usually widened to all contacts, and restored so the user's
' folder context survives. SetStatusBarContactCount then reads the Current result count back for
' the status bar.
Imports Contact = DorvaZa.Contact
Imports Forms = System.Windows.Forms
Imports PBSearch = DorvaZa.PBSearch
Imports SearchCore = OaApiClient.PBSearch
Imports Zipcode = DorvaZa.Zipcode

Namespace QUAVABEX
Module DbMainModSearch

    ''' <summary>
    ''' Field families a 'search same' can copy from the selected contact. SearchSameContactNet maps
    ''' each value to one or two field IDs, a match mode, and the flags it passes to GetContact.
    ''' </summary>
    Public Enum SearchSame_Enum
        AreaCode = 0
        City = 1
        EmailDomain = 2
        FirstName = 3
        Phone = 4
        State = 5
        StreetCityExact = 6
        Zip = 7
        CompanyExact = 8
        CompanyFirstWord = 9
        LastName = 10
        StreetCity = 11
        FirstLastName = 12
        EmailAddress = 13
    End Enum
#Region "Searching"


    ''' <summary>
    ''' Number of criteria slots used in mainform.mMainSearchCriteria. Slots 1 to 7 are the text
    ''' rows read by myCreateSearchCriteria1, and slot 8 holds the category value.
    ''' </summary>
    Public Const accPBMainSearchCriteria_Count As Short = 8

    ''' <summary>
    ''' Operator captions for the advanced-search combo boxes. myCreateSearchCriteria1 compares
    ''' cbo.Text against these exact strings, so changing a caption changes which wildcard pattern
    ''' is built for that row. A caption with no matching case, such as the ignore entry, drops the
    ''' row.
    ''' </summary>
    Public Const AdvSearch_Ignore As String = "ignore this"
    Public Const AdvSearch_StartingWith As String = "starting with"
    Public Const AdvSearch_EndingWith As String = "ending with"
    Public Const AdvSearch_EqualTo As String = "equal to"
    Public Const AdvSearch_Containing As String = "containing"
    Public Const AdvSearch_NotStartingWith As String = "not starting with"
    Public Const AdvSearch_NotEndingWith As String = "not ending with"
    Public Const AdvSearch_NotEqualTo As String = "not equal to"
    Public Const AdvSearch_NotContaining As String = "not containing"
    Public Const AdvSearch_IsBlank As String = "is blank"
    Public Const AdvSearch_IsNotBlank As String = "is not blank"

    ''' <summary>
    ''' Lets the user edit a first name, last name and company, prefilled from the given or current
    ''' contact, then asks the API for contacts that reference them and shows those as an entry-ID
    ''' list. An empty or invalid sEntryID falls back to the active result row; if that is not valid
    ''' either, the dialog opens blank.
    ''' </summary>
    Public Sub ReferenceLocatorApi(mainform As DbmainFrm, Optional sEntryID As String = "")

        ' gets reference contacts for the specified contact
        ' src: mnuReferenceLocator.click

        'v7.0 from very old DbMainModBasics

        On Error Resume Next

        Dim bOK As Boolean
        Dim sRefFirst As String
        Dim sRefLast As String
        Dim sRefCompany As String

        sRefFirst = ""
        sRefLast = ""
        sRefCompany = ""

        ' look up this contact
        Using dlgLookup As New frmReferenceLocatorNet
            dlgLookup.SetupForm()

            ' Falls back to the currently selected result row when the caller passed no usable ID,
            ' including the default empty string.
            If AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") = False Then
                sEntryID = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
            End If
            If AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") = True Then
                ' the contact items require the user to be connected and to have permission in order to read them

                Dim cItem As Contact.EditGetResult = Nothing
                ' Loads only the name parts. A Nothing result or denied permission leaves the
                ' fields empty rather than stopping the dialog, so the user can still type a name
                ' by hand.
                cItem = ApiContactItem.GetContactNameOnly(sEntryID, Nothing, False)

                If cItem IsNot Nothing Then
                    If cItem.PermissionDenied = False Then
                        dlgLookup.txtFirst.Text = cItem.Name.First
                        dlgLookup.txtLast.Text = cItem.Name.Last
                        dlgLookup.txtCompany.Text = cItem.Name.Company
                    End If
                End If
            End If

            dlgLookup.ShowDialog(mainform)
            ' The dialog result and trimmed texts are copied into locals before the Using block
            ' ends, because dlgLookup is disposed when it leaves that block.
            bOK = dlgLookup.bOK
            If bOK = True Then
                sRefFirst = dlgLookup.txtFirst.Text.Trim
                sRefLast = dlgLookup.txtLast.Text.Trim
                sRefCompany = dlgLookup.txtCompany.Text.Trim
            End If
            dlgLookup.Close()
        End Using

        If bOK = True Then
            Forms.Cursor.Current = Forms.Cursors.WaitCursor
            mainform.Refresh()

            Dim cList As List(Of String)
            ' SearchContactRefApi throws on an HTTP error or permission denial. Under On Error
            ' Resume Next the assignment is then skipped and cList stays Nothing, which selects
            ' the first branch below, where Err.Description carries the reason.
            cList = SearchContactRefApi(sRefFirst, sRefLast, sRefCompany)
            If cList Is Nothing Then
                oaMsgBox(mainform, "Unable to search for the contact references." & System.Environment.NewLine & Err.Description, "")
            ElseIf cList.Count = 0 Then
                oaMsgBox(mainform, "No contacts were found that match your request.", "")
            Else
                ' adjust SR
                mainform.SRDisplay.AdjustSRs()
                ' Loads the returned entry IDs into the Current result slot under a fixed
                ' description. AdjustSRs is called on the display first.
                mainform.SRDisplay.SearchByEntryIDList(cList, "List of Contact References", True, AccPBSRDisplay.SearchResultIndex_Enum.Current)
            End If

            Forms.Cursor.Current = Forms.Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Calls the contact-reference API with the session credentials and the local time-zone ID, and
    ''' returns the matching entry IDs, at most 500 as set by MaxCount. It throws on a non-zero
    ''' DoAction result or on permission denial. A null or empty Contacts list returns an empty
    ''' list, not Nothing.
    ''' </summary>
    Private Function SearchContactRefApi(sFirst As String, sLast As String, sCompany As String) As List(Of String)

        ' src: ReferenceLocatorApi

        Dim cList As New List(Of String)
        Dim req As New PBSearch.SearchContactRefRequest

        req.aid = ApiCredentials.gApiAid
        req.sid = ApiCredentials.gApiSid
        req.tzid = TimeZoneInfo.Local.Id

        req.MaxCount = 500
        req.FirstName = sFirst
        req.LastName = sLast
        req.Company = sCompany

        ' DoAction returns 0 on success; any other value becomes an exception carrying the HTTP
        ' error message, which the caller reports.
        With New SearchCore.SearchContactRef(ApiHttpClient.gApiHttpClient)
            If .DoAction(req) <> 0 Then
                Throw New Exception(.HttpError.Message)
            Else
                Dim r = .ResultObject
                If r.PermissionDenied = True Then
                    Throw New Exception("Permission denied")
                Else
                    ' When Contacts is null, r.Contacts?.Count yields Nothing, and Nothing > 0 is
                    ' not True, so the loop is skipped.
                    If r.Contacts?.Count > 0 Then
                        For Each c In r.Contacts
                            cList.Add(c.EntryID)
                        Next c
                    End If
                End If
            End If
        End With

        Return cList

    End Function


    ''' <summary>
    ''' Shows the zip-distance dialog, then searches all contacts for any of the zip codes it
    ''' returned. The search is described by distance and origin zip. Nothing is searched when the
    ''' dialog is not confirmed, and also when it returned no zip codes, because
    ''' myZipCreateSearchCriteria then gives Nothing.
    ''' </summary>
    Public Sub ZipDistance(mainform As DbmainFrm)

        'v7
        'was MnuZipDistance_Click
        'moved to here from DbMainModFuncs

        On Error Resume Next

        Dim bOK As Boolean
        Dim zips As Zipcode.DistanceResult = Nothing
        Dim sSearchZip As String = Nothing
        Dim searchDistance As Decimal

        'display form getting distance parameters
        'waiting for the ok button to click, get value returned
        'and search all contacts for the zip codes found

        Using dlgLookup As New frmSearchByZipDistance
            dlgLookup.SetupForm()
            dlgLookup.ShowDialog(mainform)
            bOK = dlgLookup.Search
            If bOK = True Then
                zips = dlgLookup.ZipCodes
                sSearchZip = dlgLookup.SearchZipCode
                searchDistance = dlgLookup.SearchDistance
            End If
            dlgLookup.Close()
        End Using

        If bOK = True Then
            Forms.Cursor.Current = Forms.Cursors.WaitCursor
            mainform.Refresh()

            ' The description is built from the dialog's origin zip and distance, not from the
            ' list of zips found, so the history shows what the user asked for.
            Dim sSearchDescription As String = myZipCreateDescription(sSearchZip, searchDistance)
            Dim uSearch As AccItemIDs = myZipCreateSearchCriteria(zips)

            If uSearch IsNot Nothing Then
                mySearchAllContacts(mainform, sSearchDescription, uSearch)
            End If

            Forms.Cursor.Current = Forms.Cursors.Default

        End If

    End Sub


    ''' <summary>
    ''' Builds the readable description stored with the search. The unit is singular only when dist
    ''' converts to exactly 1, so a distance of 25 with zip 12345 gives '25 miles from Zip Code
    ''' 12345', and 1 gives '1 mile ...'.
    ''' </summary>
    Private Function myZipCreateDescription(ByVal zip As String, ByVal dist As Decimal) As String

        'v7
        'moved to here from DbMainModFuncs
        Dim locMiles As String = "miles"

        If Convert.ToDouble(dist) = 1 Then
            locMiles = "mile"
        End If

        Return String.Format("{0} {1} from Zip Code {2}", dist, locMiles, zip)

    End Function


    ''' <summary>
    ''' Turns the distance result into one criterion on PAD_Zip, or returns Nothing when there are
    ''' no items so the caller skips the search. A single zip is sent bare. Several are joined with
    ''' ';', wrapped in quotes with a trailing '*', and the field ID gets ' OR' so any of them
    ''' matches. Example: items 10001 and 10002 give ItemID 'PAD_Zip OR' and ItemData
    ''' '"10001;10002"*'.
    ''' </summary>
    Private Function myZipCreateSearchCriteria(zips As Zipcode.DistanceResult) As AccItemIDs
        Dim uSearch As AccItemIDs = Nothing

        'moved to here from DbMainModFuncs

        If zips?.Items?.Count > 0 Then
            uSearch = New AccItemIDs

            Dim sItemID As String = "PAD_Zip"
            Dim sItemData As String = ""

            For Each z In zips.Items
                ' Joins the codes with ';' and no leading separator; the first code starts the
                ' string.
                If sItemData.Length = 0 Then
                    sItemData = z.Zipcode
                Else
                    sItemData = sItemData & ";" & z.Zipcode
                End If
            Next z
            If zips.Items.Count > 1 Then
                'add OR for multiple zip codes
                sItemID = sItemID & " OR"
                sItemData = $"""{sItemData}""*"
            End If
            uSearch.Add(New AccItemID With {.ItemID = sItemID, .ItemData = sItemData})

        End If

        Return uSearch

    End Function


    ''' <summary>
    ''' Searches all contacts for ones that share a field value (name, company, address part, phone
    ''' or email) with the selected contact, and shows them in the Current result slot. Returns True
    ''' once a contact fetch was attempted, even if the fetch then fails or the field is empty.
    ''' Returns False when a search is already running, no valid contact is selected, or the enum
    ''' value is not handled.
    ''' </summary>
    Public Function SearchSameContactNet(mainform As DbmainFrm, iSearchSame As SearchSame_Enum) As Boolean

        'v7.0

        On Error Resume Next

        'This sub/function (mySearchSameContact) performs a search by
        'zipcode (or other criteria), then retrieves those contacts.
        '
        'CALLED BY: toolbar button cmdSearchSame click
        'CALLED BY: mnuSearchSame click
        '
        'iSearchSame   enumerated value:
        '                 SearchSame_Enum.City      city
        '                 SearchSame_Enum.Zip  zipcode
        '
        'Returns indicator of whether or not the search was conducted.
        'Indicate the search was not done if:
        '     the list entry the user wanted to search on was not selected
        '     the contact is not connected

        'moved here from BasicFunctions


        Dim iStartPos As Integer
        Dim sSearchString As String
        Dim bSearchPerformed As Boolean
        Dim sPart As String
        Dim bPartial As Boolean
        Dim bPartialA As Boolean
        Dim bPartialB As Boolean
        Dim bExactA As Boolean
        Dim bExactB As Boolean
        Dim bFuzzyA As Boolean
        Dim bFuzzyB As Boolean
        Dim uSearch As AccItemIDs
        Dim bOK As Boolean
        Dim bSaveScope As Boolean
        Dim sSaveScopeID As String
        Dim sSaveScopeName As String

        Dim sItemIDA As String
        Dim sItemIDB As String
        Dim sItemDesc As String
        Dim sItemDescB As String
        Dim sItemDataA As String
        Dim sItemDataB As String
        Dim sSearchDesc As String
        Dim c As Contact.EditGetResult

        'displays the contacts that have the same connection
        'as the selected contact
        bOK = False
        sSearchDesc = ""
        sSearchString = ""
        sPart = ""
        sSaveScopeID = ""
        sSaveScopeName = ""

        'verify connected
        If mainform.myIsSearchingWithWait(500) = True Then
            ' This early return happens before the busy flag and wait cursor are set, so no
            ' gBusyOff call is needed on this path.
            mainform.SetStatusBar("No search was done.  Try again. (4)", 4)
            Return False
        Else
            mainform.SetStatusBar("", 4)
        End If

        Forms.Cursor.Current = Forms.Cursors.WaitCursor

        'pause code execution
        Dim bResumeExec As Boolean
        ' The value returned by gbBusyOn is kept and handed back to gBusyOff at the end. Every
        ' path past this point reaches that call, so any new early exit added below must also call
        ' it.
        bResumeExec = gbBusyOn()

        bOK = False

        Dim sEntryID As String = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
        If AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") = True Then
            bOK = True
            ' Picks the flags passed to GetContact for each family: address searches set bPartial,
            ' phone searches set bFuzzyA, email searches set bFuzzyB, and name and company
            ' searches set none.
            Select Case iSearchSame
                Case SearchSame_Enum.CompanyExact, SearchSame_Enum.FirstName,
                         SearchSame_Enum.CompanyFirstWord,
                         SearchSame_Enum.LastName, SearchSame_Enum.FirstLastName
                    'leave as is
                Case SearchSame_Enum.City, SearchSame_Enum.State,
                    SearchSame_Enum.Zip,
                         SearchSame_Enum.StreetCity, SearchSame_Enum.StreetCityExact
                    bPartial = True
                Case SearchSame_Enum.AreaCode, SearchSame_Enum.Phone
                    bFuzzyA = True
                Case SearchSame_Enum.EmailAddress, SearchSame_Enum.EmailDomain
                    bFuzzyB = True
                ' An enum value not listed above leaves bOK False, so no fetch and no search
                ' happen and the function returns False.
                Case Else
                    bOK = False
            End Select

        End If

        c = Nothing
        If bOK = True Then
            bSearchPerformed = True
            ' Fetches the selected contact. A Nothing result cancels the search with no message of
            ' its own, while a denied permission cancels it and queues a message.
            c = ApiContactItem.GetContact(sEntryID, bPartial, bFuzzyA, bFuzzyB, False,
                                              False,
                                              sSearchString)
            If c Is Nothing Then
                bOK = False
            Else
                If c.PermissionDenied = True Then
                    bOK = False
                    sSearchString = "Permission denied"
                End If
            End If
        End If

        sItemDesc = ""
        sItemDescB = ""
        sItemDataA = ""
        sItemIDA = ""
        sItemDataB = ""
        sItemIDB = ""
        If bOK = True Then
            ' Maps the requested family to field IDs, trimmed values and a match mode. bExact
            ' gives an equal-to match and bPartial a containing match. With neither set, the value
            ' falls back to starting-with; CompanyFirstWord and Zip use that fallback.
            Select Case iSearchSame
                Case SearchSame_Enum.CompanyExact
                    sItemIDA = "PEX_AnyCompany"
                    sItemDataA = c.Name.Company.Trim
                    sItemDesc = "Any Company"
                    bExactA = True
                Case SearchSame_Enum.CompanyFirstWord
                    sItemIDA = "PEX_AnyCompany"
                    sItemDataA = c.Name.Company.Trim
                    ' Keeps only the first word and then drops one trailing '.', ',', '&' or '/'.
                    ' Example: 'Acme, Inc.' gives 'Acme,' and then 'Acme', which is matched as
                    ' starting-with.
                    iStartPos = sItemDataA.IndexOf(" "c)
                    If iStartPos >= 0 Then sItemDataA = sItemDataA.Substring(0, iStartPos)
                    'warning: some company formats can slip through, e.g., 2 organizations combined with a ", " will show only the first organization
                    If sItemDataA.EndsWith(".") OrElse sItemDataA.EndsWith(",") OrElse
                                                    sItemDataA.EndsWith("&") OrElse sItemDataA.EndsWith("/") Then
                        sItemDataA = sItemDataA.Substring(0, sItemDataA.Length - 1).Trim
                    End If

                    sItemDesc = "Any Company"
                Case SearchSame_Enum.LastName
                    sItemIDA = "PNA_Last"
                    sItemDataA = c.Name.Last.Trim
                    bExactA = True
                    sItemDesc = "Last Name"
                Case SearchSame_Enum.FirstName
                    sItemIDA = "PNA_First"
                    sItemDataA = c.Name.First.Trim
                    bExactA = True
                    sItemDesc = "First Name"
                Case SearchSame_Enum.FirstLastName
                    sItemIDA = "PNA_First"
                    sItemDataA = c.Name.First.Trim
                    bExactA = True
                    sItemDesc = "First Name"
                    sItemIDB = "PNA_Last"
                    sItemDataB = c.Name.Last.Trim
                    bExactB = True
                    sItemDescB = "Last Name"
                Case SearchSame_Enum.StreetCity
                    ' Address searches use only the first address. A contact with no addresses
                    ' leaves sItemDataA empty and ends in the 'no value' message below.
                    If c.Addresses?.Count > 0 Then
                        Dim addr As Contact.AddressItem = c.Addresses(0)
                        sItemIDA = "PAD_StreetA"
                        sItemDataA = addr.StreetA.Trim
                        ' Drops the first word and keeps the second. Example: '123 Main St.' gives
                        ' 'Main St.', then 'Main'. A street with no space is kept whole. The
                        ' street word is matched as containing and the city exactly.
                        iStartPos = sItemDataA.IndexOf(" "c)
                        If iStartPos >= 0 Then
                            sItemDataA = sItemDataA.Substring(iStartPos + 1)
                            iStartPos = sItemDataA.IndexOf(" "c)
                            If iStartPos >= 0 Then sItemDataA = sItemDataA.Substring(0, iStartPos)

                            If sItemDataA.EndsWith(".") OrElse sItemDataA.EndsWith(",") OrElse
                                                        sItemDataA.EndsWith("&") OrElse sItemDataA.EndsWith("/") Then
                                sItemDataA = sItemDataA.Substring(0, sItemDataA.Length - 1).Trim
                            End If
                        End If

                        bPartialA = True
                        sItemDesc = "Street 1"

                        sItemIDB = "PAD_City"
                        sItemDataB = addr.City.Trim
                        bExactB = True
                        sItemDescB = "City"

                    End If
                Case SearchSame_Enum.StreetCityExact
                    If c.Addresses?.Count > 0 Then
                        sItemIDA = "PAD_StreetA"
                        sItemDataA = c.Addresses(0).StreetA.Trim
                        bExactA = True
                        sItemDesc = "Street 1"
                        sItemIDB = "PAD_City"
                        sItemDataB = c.Addresses(0).City.Trim
                        bExactB = True
                        sItemDescB = "City"
                    End If
                Case SearchSame_Enum.City
                    If c.Addresses?.Count > 0 Then
                        sItemIDA = "PAD_City"
                        sItemDataA = c.Addresses(0).City.Trim
                        bExactA = True
                        sItemDesc = "City"
                    End If
                Case SearchSame_Enum.State
                    If c.Addresses?.Count > 0 Then
                        sItemIDA = "PAD_State"
                        sItemDataA = c.Addresses(0).State.Trim
                        bExactA = True
                        sItemDesc = "State"
                    End If
                Case SearchSame_Enum.Zip
                    If c.Addresses?.Count > 0 Then
                        sItemIDA = "PAD_Zip"
                        sItemDataA = c.Addresses(0).Zip.Trim

                        ' Cuts a nine-digit zip to its first five characters, but only when the
                        ' dash sits at index 5. Example: '12345-6789' becomes '12345', matched as
                        ' starting-with. Any other format is used as it is.
                        If sItemDataA.Length > 5 Then
                            If sItemDataA.IndexOf("-"c) = 5 Then
                                sItemDataA = sItemDataA.Substring(0, 5)
                            End If
                        End If
                        sItemDesc = "Zip"
                    End If
                Case SearchSame_Enum.AreaCode
                    If c.Phones?.Count > 0 Then
                        sItemIDA = "PPH_AreaCode"
                        sItemDataA = c.Phones(0).AreaCode.Trim
                        bExactA = True
                        sItemDesc = "Area Code"
                    End If
                Case SearchSame_Enum.Phone
                    If c.Phones?.Count > 0 Then
                        sItemIDA = "PPH_Number"
                        sItemDataA = c.Phones(0).Number.Trim
                        bExactA = True
                        sItemDesc = "Phone Number"
                    End If
                Case SearchSame_Enum.EmailDomain
                    If c.Emails?.Count > 0 Then
                        sItemIDA = "PEM_Address"
                        sItemDataA = c.Emails(0).Address.Trim
                        ' Keeps the '@' and the domain, so the containing match finds any address
                        ' at that domain. Example: 'name@domain' gives '@domain'. A lone '@', or
                        ' no '@' at all, yields an empty value and no search.
                        iStartPos = sItemDataA.IndexOf("@"c)
                        If iStartPos >= 0 Then
                            sItemDataA = sItemDataA.Substring(iStartPos)
                            If sItemDataA.Length = 1 Then sItemDataA = ""
                        Else
                            sItemDataA = ""
                        End If

                        bPartialA = True
                        sItemDesc = "Email"
                    End If
                Case SearchSame_Enum.EmailAddress
                    If c.Emails?.Count > 0 Then
                        sItemIDA = "PEM_Address"
                        sItemDataA = c.Emails(0).Address.Trim
                        bExactA = True
                        sItemDesc = "Email"
                    End If
            End Select

            ' Every family whose source is missing or blank lands here, so an empty first value
            ' never reaches the search.
            If sItemDataA.Length = 0 Then
                sSearchString = "No search was done." & System.Environment.NewLine &
                    System.Environment.NewLine & "The selected contact has no value for the field" & System.Environment.NewLine &
                    "you chose to search on."
                bOK = False
            End If
        End If

        sSearchDesc = ""
        If bOK = True Then
            ' Wraps the value in the search syntax and builds the matching description text.
            ' Example: an exact City value 'Springfield' becomes '"Springfield"' with the text
            ' 'City equal to Springfield'. A containing match gives '*"..."*' and starting-with
            ' gives '"..."*'.
            If bPartialA = True Then
                sPart = " containing " & sItemDataA
                sItemDataA = "*" & Chr(34) & sItemDataA & Chr(34) & "*"
            ElseIf bExactA = True Then
                sPart = " equal to " & sItemDataA
                sItemDataA = Chr(34) & sItemDataA & Chr(34)
            Else
                sPart = " starting with " & sItemDataA
                sItemDataA = Chr(34) & sItemDataA & Chr(34) & "*"
            End If
            sSearchDesc = sItemDesc & sPart

            'if there's a second field to search on, attach to first
            If sItemDataB.Length > 0 Then
                ' The second value is wrapped the same way. Every second field set above is marked
                ' exact.
                If bPartialB = True Then
                    sPart = " containing " & sItemDataB
                    sItemDataB = "*" & Chr(34) & sItemDataB & Chr(34) & "*"
                ElseIf bExactB = True Then
                    sPart = " equal to " & sItemDataB
                    sItemDataB = Chr(34) & sItemDataB & Chr(34)
                Else
                    sPart = " starting with " & sItemDataB
                    sItemDataB = Chr(34) & sItemDataB & Chr(34) & "*"
                End If
                ' Example description: 'Street 1 containing Main; City equal to Springfield'.
                sSearchDesc = String.Format("{0}; {1}{2}", sSearchDesc, sItemDescB, sPart)
            End If

            ' Builds the criteria list from the first value and, when present, the second.
            uSearch = New AccItemIDs
            uSearch.Add(New AccItemID With {.ItemID = sItemIDA, .ItemData = sItemDataA})
            If sItemDataB.Length > 0 Then
                uSearch.Add(New AccItemID With {.ItemID = sItemIDB, .ItemData = sItemDataB})
            End If

            'save scope
            bSaveScope = True
            ' Scope is widened to all contacts for the search and the user's folder is restored
            ' right after. Unlike mySearchAllContacts, no history entry is added here.
            sSaveScopeID = mainform.SRDisplay.FolderScopeID
            sSaveScopeName = mainform.SRDisplay.FolderScopeName
            mainform.SRDisplay.SetScopeToAllContacts()

            mainform.SRDisplay.SearchByCriteria(uSearch, True,
                        AccPBSRDisplay.SearchResultIndex_Enum.Current, sSearchDesc, gPBUserSettings.SortByCompany)

            mainform.ActiveControl = mainform.panelSR

            'Update the text in the status bar to show the number of
            '   contacts found.
            SetStatusBarContactCount(mainform)

            If bSaveScope = True Then
                'restore active folder scope
                mainform.SRDisplay.FolderScopeID = sSaveScopeID
                mainform.SRDisplay.FolderScopeName = sSaveScopeName
            End If

        End If

        ' Any queued message (permission denied, no field value, or text left by GetContact) is
        ' shown before the busy flag and cursor are reset.
        If sSearchString.Length > 0 Then
            oaMsgBox(mainform, sSearchString, "")
        End If

        gBusyOff(bResumeExec)
        Forms.Cursor.Current = Forms.Cursors.Default

        Return bSearchPerformed

    End Function


    ''' <summary>
    ''' Runs the given criteria against all contacts, shows the results, updates the status bar and
    ''' records the search in history, then restores the previous folder scope. Returns the
    ''' SearchByCriteria code, or -101 when a search is already in progress; in that case focus
    ''' moves to the second search box.
    ''' </summary>
    Public Function mySearchAllContacts(mainform As DbmainFrm, ByVal sSearchDescription As String, ByVal uSearch As AccItemIDs) As Integer
        'v7

        'this sub/function performs a search within the 'all contacts' folder and
        'shows the search results.
        '
        'sSearchDescription is a string describing the search (used when showing
        'the search result in the history list).
        '
        'uSearch is an array of search parameters (AND only).  The function uses
        'the criteria to search the "All Contacts' folder.


        Const SUBR_NAME As String = "mySearchAllContacts"

        On Error Resume Next

        Dim bOK As Boolean
        Dim iRetCode As Integer
        Dim sSaveScopeID As String
        Dim sSaveScopeName As String
        Dim bSaveScope As Boolean

        bOK = True
        If mainform.myIsSearchingWithWait(500) = True Then
            iRetCode = -101         '-100s, the user needs to connect first (User Error)
            bOK = False
            mainform.SetStatusBar("No search was done.  Try again. (2)", 4)
        Else
            mainform.SetStatusBar("", 4)
        End If

        sSaveScopeID = ""
        sSaveScopeName = ""
        If bOK = True Then
            Forms.Cursor.Current = Forms.Cursors.WaitCursor

            ' Scope is saved only after the busy check passes. bSaveScope guards the restore, so a
            ' refused search leaves the scope untouched.
            sSaveScopeID = mainform.SRDisplay.FolderScopeID
            sSaveScopeName = mainform.SRDisplay.FolderScopeName
            mainform.SRDisplay.SetScopeToAllContacts()
            bSaveScope = True

        End If

        If bOK = True Then
            iRetCode = mainform.SRDisplay.SearchByCriteria(uSearch, True,
                AccPBSRDisplay.SearchResultIndex_Enum.Current,
                sSearchDescription, gPBUserSettings.SortByCompany)
            mainform.ActiveControl = mainform.panelSR
            SetStatusBarContactCount(mainform)

            ' History is added while the scope is still all contacts, so the entry records that
            ' scope and the display's own description rather than the user's folder.
            DbMainModHistory.SearchHistoryAdd(mainform, mainform.SRDisplay.FolderScopeID, mainform.SRDisplay.FolderScopeName,
                mainform.SRDisplay.SRDescription(False, False), uSearch)
        Else
            mainform.txtSearch2.Focus()
        End If

        If bSaveScope = True Then
            mainform.SRDisplay.FolderScopeID = sSaveScopeID
            mainform.SRDisplay.FolderScopeName = sSaveScopeName
        End If

        Forms.Cursor.Current = Forms.Cursors.Default

        Return iRetCode


    End Function


    ''' <summary>
    ''' Runs the first-row search. It builds criteria from the rows and category, then sets scope
    ''' from the context buttons: My Phone Book, all contacts, or the current folder if searchable.
    ''' It validates each criterion and asks before retrieving an unfiltered folder, then searches,
    ''' clears the rows and records history.
    ''' </summary>
    Public Sub mySearch1(mainform As DbmainFrm)


        'v7

        'SEARCH FOR A CONTACT - Search By Criteria #1
        'This code takes the search options the user selected
        ' (Last Name, First Name, etc.) and the data they entered
        'in the 1st column of the search area (starting w A...)
        'to search on and searches for contact(s) that match the
        'user's desires.

        'Caller:		cmdSearch1_Click
        '				cmdSearchNow_Click
        'Descr:		   Performs the search based on the search option and data
        '				the user entered in the first criteria line using
        '				searchbycriteria.

        On Error Resume Next

        Dim u As AccItemIDs = Nothing
        Dim bOK As Boolean
        Dim sSearchDescription As String = ""
        Dim bSaveScope As Boolean

        If mainform.myIsSearchingWithWait(500) = True Then
            mainform.SetStatusBar("No search was done. Try again. (1)", 4)
        Else
            mainform.SetStatusBar("", 4)
            Forms.Cursor.Current = Forms.Cursors.WaitCursor

            ' Fills u and sSearchDescription by reference. It also writes each row's raw text into
            ' mainform.mMainSearchCriteria.
            myCreateSearchCriteria1(mainform, sSearchDescription, u)

            'Set scope
            Dim sSaveScopeID As String
            Dim sSaveScopeName As String
            sSaveScopeID = mainform.SRDisplay.FolderScopeID
            sSaveScopeName = mainform.SRDisplay.FolderScopeName
            ' Only the first two options change scope and set bSaveScope. The current-folder
            ' option searches in place, so the restore at the end is skipped for it.
            If mainform.optSearchContext1.Checked = True Then
                mainform.SRDisplay.FolderScopeID = AccFolderUniqueID.MyPBRootUniqueID(mainform.CurrentUserID)
                mainform.SRDisplay.FolderScopeName = "My Phone Book"
                bOK = True
                bSaveScope = True
            ElseIf mainform.optSearchContext2.Checked Then
                mainform.SRDisplay.SetScopeToAllContacts()
                bOK = True
                bSaveScope = True
            Else
                ' The current folder is used only when the Folders search tab is selected or the
                ' folders area is hidden. Otherwise bOK stays False and a hint is shown instead.
                If mainform.TabControlFolders.SelectedTab Is mainform.TabPageSearchFolder OrElse mainform.PBViewSettings.HideFoldersArea = True Then
                    bOK = mainform.SRDisplay.ScopeIDIsSearchable()
                    If bOK = False Then
                        If mainform.PBViewSettings.HideFoldersArea = True Then
                            oaMsgBox(mainform, "The currently active folder/list (" & mainform.SRDisplay.FolderScopeName & ") is not searchable." & System.Environment.NewLine &
                         "Please use the button underneath the 'A' tab below to show the 'Folders' tab." & System.Environment.NewLine &
                         "Then select another folder from the 'Folders' tab.", "")
                        Else
                            oaMsgBox(mainform, "The currently active folder/list (" & mainform.SRDisplay.FolderScopeName & ") is not searchable." & System.Environment.NewLine &
                            "Please select another folder from the 'Folders' tab below.", "")
                        End If
                    End If
                Else
                    oaMsgBox(mainform, "Please select the 'Folders' tab below to search on a specific folder.", "")
                End If

            End If

            If bOK = True Then
                ' AccItemIDs is indexed from 1 here. The first invalid criterion stops the loop
                ' and its data is shown to the user.
                For i = 1 To u.Count
                    bOK = PBSearchCriteria.ValidateSearchCriteria(u(i), mainform.mContactEditFields)
                    If bOK = False Then
                        oaMsgBox(mainform, "The search value" & System.Environment.NewLine & System.Environment.NewLine &
                            u(i).ItemData & System.Environment.NewLine & System.Environment.NewLine & "is not valid.", "")
                        Exit For
                    End If
                Next i
            End If

            If bOK = True Then
                ' No criteria means every contact in scope, so the user must confirm, and the
                ' description becomes 'All Contacts'.
                If u.Count = 0 Then
                    If oaMsgBoxYesNo(mainform, "Do you want to retrieve all contacts in '" & mainform.SRDisplay.FolderScopeName & "' ?",
                        "", False, False) = False Then
                        bOK = False
                    Else
                        sSearchDescription = "All Contacts"
                    End If
                End If
            End If

            If bOK = True Then
                ' The search uses the scope chosen above; history is then added while that scope
                ' is still set.
                mainform.SRDisplay.SearchByCriteria(u, True, AccPBSRDisplay.SearchResultIndex_Enum.Current,
                    sSearchDescription, gPBUserSettings.SortByCompany)

                myClearSC(mainform)
                mainform.ActiveControl = mainform.panelSR

                SetStatusBarContactCount(mainform)

                ' add to history after setting scope (which resets history)
                DbMainModHistory.SearchHistoryAdd(mainform, mainform.SRDisplay.FolderScopeID, mainform.SRDisplay.FolderScopeName,
                    mainform.SRDisplay.SRDescription(False, False), u)

            Else

                ' Any rejection returns focus to the first criteria row.
                mainform.rbComboSC0.Focus()

            End If

            ' Restores the folder the user had before a context-button search widened or changed
            ' it.
            If bSaveScope = True Then
                mainform.SRDisplay.FolderScopeID = sSaveScopeID
                mainform.SRDisplay.FolderScopeName = sSaveScopeName
            End If

            Forms.Cursor.Current = Forms.Cursors.Default

        End If

    End Sub

    ''' <summary>
    ''' Reads the seven criteria rows and the category control into an AccItemIDs list and a
    ''' comma-joined description. Each row's field comes from
    ''' mainform.mMainSearchCriteria(i).ItemID. Rows with nothing parsable are skipped, so an empty
    ''' form gives an empty list. uSearch is replaced with a new list on every call.
    ''' </summary>
    Private Sub myCreateSearchCriteria1(mainform As DbmainFrm, ByRef sSearchDescription As String,
        ByRef uSearch As AccItemIDs)


        'v7

        'Create Search Criteria
        'This code takes the search options the user selected
        ' (Last Name, First Name, etc.) and the data they entered
        '(in the 1st column of the search area - starting with the search area)
        'to search on and returns the criteria as a description and
        'as an array for use in searching for contacts that match the
        'user's desires.

        'Caller:		DOSEARCH
        'Descr:		   Performs the search based on the search option and data
        '               the user entered in the first criteria line


        sSearchDescription = ""



        uSearch = New AccItemIDs
        Dim sTemp() As String = Nothing
        Dim sData As String = ""
        Dim sDataY As String = ""
        Dim sDataDesc As String = ""

        Dim rbCombo As rbComboBox = Nothing
        Dim lbl As Label = Nothing
        Dim cbo As ComboBox = Nothing


        Dim i As Integer
        Dim bParsed As Boolean
        Dim sSearchX As String = ""
        Dim bSearchAnd As Boolean
        Dim sRadioSelection As String

        ' The loop runs from 1 to 7. Index i maps to the controls with suffix i-1, and slot 8 is
        ' left for the category.
        For i = 1 To accPBMainSearchCriteria_Count - 1
            Select Case i
                Case 1
                    rbCombo = mainform.rbComboSC0
                    lbl = mainform.SCLab0
                    cbo = mainform.cboSC0
                Case 2
                    rbCombo = mainform.rbComboSC1
                    lbl = mainform.SCLab1
                    cbo = mainform.cboSC1
                Case 3
                    rbCombo = mainform.rbComboSC2
                    lbl = mainform.SCLab2
                    cbo = mainform.cboSC2
                Case 4
                    rbCombo = mainform.rbComboSC3
                    lbl = mainform.SCLab3
                    cbo = mainform.cboSC3
                Case 5
                    rbCombo = mainform.rbComboSC4
                    lbl = mainform.SCLab4
                    cbo = mainform.cboSC4
                Case 6
                    rbCombo = mainform.rbComboSC5
                    lbl = mainform.SCLab5
                    cbo = mainform.cboSC5
                Case 7
                    rbCombo = mainform.rbComboSC6
                    lbl = mainform.SCLab6
                    cbo = mainform.cboSC6
            End Select

            ' Advanced mode keeps trailing spaces, so a value can end in a space; simple mode
            ' trims them.
            If gPBUserSettings.AdvSearch = True Then
                sData = rbCombo.Text
            Else
                sData = rbCombo.Text.TrimEnd
            End If

            bParsed = False
            sRadioSelection = ""
            sSearchX = ""

            bSearchAnd = False

            Dim sItemID As String = mainform.mMainSearchCriteria(i).ItemID
            ' The raw row text is stored in the slot before any parsing or wrapping.
            mainform.mMainSearchCriteria(i).ItemData = sData

            Select Case sItemID
                ' Owner rows compare the typed text with each cached user's first-last name and
                ' swap in that user's ID. If no user matches, the raw text is searched as typed
                ' and the description shows only the label.
                Case "PNA_OwnerUid"
                    If sData.Length > 0 Then
                        bParsed = True
                        For pCount = 1 To gUserCache.Count
                            If sData = gUserCache(pCount).GetFirstLast(False) Then
                                sRadioSelection = "is " & sData
                                sData = gUserCache(pCount).UserID
                                Exit For
                            End If
                        Next
                    End If
                Case Else
                    ' The operator combo applies only in advanced mode while it is visible.
                    ' Otherwise any non-empty text is passed through unwrapped and described as '=
                    ' text'.
                    If gPBUserSettings.AdvSearch = True AndAlso cbo.Visible = True Then
                        bParsed = True
                        sSearchX = cbo.Text
                        ' The blank tests ignore the typed text: empty quotes mean the field is
                        ' blank, and a leading '!' negates that.
                        If sSearchX = AdvSearch_IsBlank Then
                            sData = Chr(34) & Chr(34)
                            sRadioSelection = sSearchX
                        ElseIf sSearchX = AdvSearch_IsNotBlank Then
                            sData = "!" & Chr(34) & Chr(34)
                            sRadioSelection = sSearchX
                        Else
                            If sData.Length > 0 Then
                                ' With OR search on, ';' separates alternatives; each one is
                                ' trimmed and empty ones dropped. Example: ' a ; ;b' gives 'a;b'
                                ' and marks the field ID with ' OR'.
                                If gPBUserSettings.AdvOrSearch = True Then
                                    sTemp = sData.Split(";"c)
                                Else
                                    ReDim sTemp(0)
                                    sTemp(0) = sData
                                End If

                                sData = ""
                                If sTemp.GetLowerBound(0) = sTemp.GetUpperBound(0) Then
                                    If gPBUserSettings.AdvSearch = True Then
                                        sData = sTemp(0)
                                    Else
                                        sData = sTemp(0).TrimEnd
                                    End If
                                Else
                                    For x As Integer = sTemp.GetLowerBound(0) To sTemp.GetUpperBound(0)
                                        sTemp(x) = sTemp(x).Trim
                                        If sTemp(x).Length > 0 Then
                                            ' bSearchAnd is set only when a second non-empty piece
                                            ' is joined, so a split that leaves one value adds no
                                            ' suffix.
                                            If sData.Length > 0 Then
                                                sData = sData & ";" & sTemp(x)
                                                bSearchAnd = True
                                            Else
                                                sData = sTemp(x)
                                            End If
                                        End If

                                    Next x
                                End If

                                'make sure we still have a value, if not, don't search on it
                                sRadioSelection = sSearchX & " " & sData
                                ' If every piece was empty, the row is dropped.
                                If sData.Length = 0 Then
                                    bParsed = False
                                Else
                                    ' determine desired search
                                    Select Case sSearchX
                                        Case AdvSearch_StartingWith
                                            sData = Chr(34) & sData & Chr(34) & "*"
                                        Case AdvSearch_EndingWith
                                            sData = "*" & Chr(34) & sData & Chr(34)
                                        Case AdvSearch_EqualTo
                                            sData = Chr(34) & sData & Chr(34)
                                        Case AdvSearch_Containing
                                            sData = "*" & Chr(34) & sData & Chr(34) & "*"
                                        Case AdvSearch_NotStartingWith
                                            sData = "!" & Chr(34) & sData & Chr(34) & "*"
                                        Case AdvSearch_NotEndingWith
                                            sData = "!*" & Chr(34) & sData & Chr(34)
                                        Case AdvSearch_NotEqualTo
                                            sData = "!" & Chr(34) & sData & Chr(34)
                                        Case AdvSearch_NotContaining
                                            sData = "!*" & Chr(34) & sData & Chr(34) & "*"
                                        Case Else
                                            bParsed = False
                                            sData = ""
                                    End Select
                                End If
                            Else
                                bParsed = False
                            End If
                        End If
                    ElseIf sData.Length > 0 Then
                        bParsed = True
                        sRadioSelection = "= " & sData
                    End If
            End Select

            If bParsed = True Then
                ' Adds ' OR' to the field ID when the data holds several ';'-joined values, the
                ' same convention myZipCreateSearchCriteria uses.
                If bSearchAnd = True Then sItemID = sItemID & " OR"
                Dim udata As New AccItemID With {.ItemData = sData, .ItemID = sItemID}
                uSearch.Add(udata)

                ' Example: label 'City' with 'starting with Spring' adds 'City starting with
                ' Spring' to the description.
                sDataDesc = lbl.Text.Trim & " " & sRadioSelection
                If sSearchDescription.Length = 0 Then
                    sSearchDescription = sDataDesc
                Else
                    sSearchDescription = sSearchDescription & ", " & sDataDesc
                End If

            End If
        Next i

        'category
        sData = mainform.dropCat.StringData1
        ' The category value is stored in slot 8 even when it is not a usable GUID.
        mainform.mMainSearchCriteria(accPBMainSearchCriteria_Count).ItemData = sData
        ' Without checkboxes, the drop-down holds one category GUID. With checkboxes, the string
        ' holds space-separated GUIDs; only valid non-null ones are kept, joined by ';'.
        If mainform.tvCat.CheckBoxes = False Then

            If AccGuidHelper.IsValidGuidAndNotNullGuid(sData, "B") = True Then
                Dim udata As New AccItemID
                udata.ItemData = sData
                udata.ItemID = mainform.mMainSearchCriteria(accPBMainSearchCriteria_Count).ItemID
                uSearch.Add(udata)

                sData = "Category = " & mainform.dropCat.Text
                If sSearchDescription.Length = 0 Then
                    sSearchDescription = sData
                Else
                    sSearchDescription = sSearchDescription & ", " & sData
                End If
            End If
        ElseIf sData.Length > 0 Then
            Dim sData2 As String
            sTemp = sData.Split(" "c)
            For Each sData2 In sTemp
                If AccGuidHelper.IsValidGuidAndNotNullGuid(sData2, "B") = True Then
                    If sDataY.Length > 0 Then
                        sDataY = sDataY & ";" & sData2
                    Else
                        sDataY = sData2
                    End If
                End If
            Next
            If sDataY.Length > 0 Then
                Dim sdata3 As String = mainform.mMainSearchCriteria(accPBMainSearchCriteria_Count).ItemID
                ' Multi-category mode picks the combine rule from AdvOnAllCats: 2 adds ' NOTAND',
                ' 1 adds ' AND' and any other value adds ' OR'. The AND and OR suffixes are added
                ' only when more than one GUID survived. Without multi-category mode, no suffix is
                ' added.
                If gPBUserSettings.AdvMultiCats = True Then
                    Select Case gPBUserSettings.AdvOnAllCats
                        Case 2
                            sdata3 = sdata3 & " NOTAND"
                        Case Else
                            If sDataY.Contains(";") Then
                                If gPBUserSettings.AdvOnAllCats = 1 Then
                                    sdata3 = sdata3 & " AND"
                                Else
                                    sdata3 = sdata3 & " OR"
                                End If
                            End If
                    End Select
                End If
                Dim udata As New AccItemID
                udata.ItemData = sDataY
                udata.ItemID = sdata3
                uSearch.Add(udata)

                ' The description records only 'Adv. Categories', not the category names.
                sData = "Adv. Categories"
                If sSearchDescription.Length = 0 Then
                    sSearchDescription = sData
                Else
                    sSearchDescription = sSearchDescription & ", " & sData
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Runs the second-row quick search against all contacts. It uses the field chosen in
    ''' cboSearch2Field and the trimmed text; empty text is refused with a message.
    ''' </summary>
    Public Sub mySearch2(mainform As DbmainFrm)


        'SEARCH FOR A CONTACT - Search By Criteria #2

        'Caller:		SearchAndShowPBwin
        '				cmdSearchNow_Click
        'Descr:		   Performs the search based on the search option and data
        '				the user entered in the second criteria line using
        '				searchbycriteria.

        On Error Resume Next

        Dim bOK As Boolean = True
        Dim sSearchBy As String = mainform.txtSearch2.Text.Trim
        If sSearchBy.Length = 0 Then
            bOK = False
            oaMsgBox(mainform, "You must enter something to search by.", "")
        End If

        Dim uSearch As AccItemIDs = Nothing
        Dim sSearchDesc As String = ""
        If bOK = True Then
            'sSearchDesc has to be set before the search is done, since the 
            '      search desc will be saved
            sSearchDesc = mainform.cboSearch2Field.Text.Trim & " = " & sSearchBy

            bOK = myCreateSearchCriteria2(mainform, sSearchBy, uSearch)
        End If

        If bOK = True Then
            ' Both the description and the criteria go to mySearchAllContacts, which also saves
            ' them to history.
            Call mySearchAllContacts(mainform, sSearchDesc, uSearch)
        End If

    End Sub

    ''' <summary>
    ''' Splits the search text by commas according to the selected field layout and adds one
    ''' criterion per non-empty part, with the data passed unquoted. Returns False only for an
    ''' unknown index, in which case uSearch is a new empty list.
    ''' </summary>
    Private Function myCreateSearchCriteria2(mainform As DbmainFrm, sSearchBy As String,
        ByRef uSearch As AccItemIDs) As Boolean

        Dim bOK As Boolean = True

        Dim s1 As String = ""
        Dim s2 As String = ""
        Dim s3 As String = ""
        Dim sField1 As String = ""
        Dim sField2 As String = ""
        Dim sField3 As String = ""
        Dim iPos As Integer

        uSearch = New AccItemIDs

        'Note the local Case order is slightly different from the
        ' dropPB order:
        '      DropPB			local
        '       -5 Last Name        0
        '		-4 First Name       1
        '		-7 Company          2
        '		-2 First, Last  	3
        '		-6 Company, Last	4
        '		TBA first, last, co 5

        Select Case mainform.cboSearch2Field.SelectedIndex
            Case 0 'Last
                s1 = sSearchBy
                sField1 = "PNA_Last"
            Case 1 'First
                s1 = sSearchBy
                sField1 = "PNA_First"
            Case 2 'Company
                s1 = sSearchBy
                sField1 = "PEX_AnyCompany"
            ' The part before the comma goes to PNA_Last and the part after it to PNA_First.
            ' Example: 'X, Y' searches last name X and first name Y. Text with no comma is used
            ' whole as the last name.
            Case 3 'First, Last
                iPos = sSearchBy.IndexOf(","c)
                If iPos >= 0 Then
                    s1 = sSearchBy.Substring(0, iPos).Trim
                    s2 = sSearchBy.Substring(iPos + 1).Trim
                Else
                    s1 = sSearchBy
                End If
                sField1 = "PNA_Last"
                sField2 = "PNA_First"
            ' The part before the comma is matched against PNA_Last and the part after it against
            ' PEX_AnyCompany.
            Case 4 'Company, Last
                iPos = sSearchBy.IndexOf(","c)
                If iPos >= 0 Then
                    s1 = sSearchBy.Substring(0, iPos).Trim
                    s2 = sSearchBy.Substring(iPos + 1).Trim
                Else
                    s1 = sSearchBy
                End If
                sField1 = "PNA_Last"
                sField2 = "PEX_AnyCompany"
            ' Up to two commas split the text into last name, first name and company, in that
            ' order. Anything after a third comma stays in the company part. Example: 'X, Y, Z, W'
            ' gives last X, first Y, company 'Z, W'.
            Case 5 'First, Last, Company
                iPos = sSearchBy.IndexOf(","c)
                If iPos >= 0 Then
                    s1 = sSearchBy.Substring(0, iPos).Trim
                    sSearchBy = sSearchBy.Substring(iPos + 1).Trim
                    iPos = sSearchBy.IndexOf(","c)
                    If iPos >= 0 Then
                        s2 = sSearchBy.Substring(0, iPos).Trim
                        s3 = sSearchBy.Substring(iPos + 1).Trim
                    Else
                        s2 = sSearchBy
                    End If
                Else
                    s1 = sSearchBy
                End If
                sField1 = "PNA_Last"
                sField2 = "PNA_First"
                sField3 = "PEX_AnyCompany"
            Case Else
                bOK = False
        End Select

        ' Empty parts are skipped, so 'X,' searches only the first field.
        If s1.Length > 0 Then
            Dim udata As New AccItemID
            udata.ItemData = s1
            udata.ItemID = sField1
            uSearch.Add(udata)
        End If
        If s2.Length > 0 Then
            Dim udata As New AccItemID
            udata.ItemData = s2
            udata.ItemID = sField2
            uSearch.Add(udata)
        End If
        If s3.Length > 0 Then
            Dim udata As New AccItemID
            udata.ItemData = s3
            udata.ItemID = sField3
            uSearch.Add(udata)
        End If

        Return bOK

    End Function


    ''' <summary>
    ''' Writes the Current result count to the status bar. A count exactly equal to a positive
    ''' LimitSize is reported as cut short by fast search and shown with the limit icon. Example:
    ''' with LimitSize 500, 500 results give the FAST SEARCH message, while 499 give '499 contacts
    ''' found'.
    ''' </summary>
    Public Sub SetStatusBarContactCount(mainform As DbmainFrm)


        'This sub sets the status bar to show the search result contact count

        'v7
        'reduced code

        On Error Resume Next
        Dim i As Integer, sTemp As String, iTempN As String


        sTemp = ""
        ' iTempN is a String holding the icon value; it is converted back with CInt when passed to
        ' SetStatusBar.
        iTempN = MsgIcon.Search

        i = mainform.SRDisplay.ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current)
        If i = 0 Then
            sTemp = "No contacts found"
        ElseIf i = 1 Then
            sTemp = "1 contact found"
        ElseIf mainform.SRDisplay.LimitSize > 0 AndAlso i = mainform.SRDisplay.LimitSize Then
            sTemp = "FAST SEARCH limited the search result to the first " & i.ToString & " contacts"
            iTempN = MsgIcon.Limit
        Else
            sTemp = i.ToString & " contacts found"
        End If

        mainform.SetStatusBar(sTemp, CInt(iTempN))

    End Sub

#End Region

#Region "Searching for links"

    ''' <summary>
    ''' Shows in the Current result slot every contact matched by PEX_ContactLinks for the given
    ''' entry ID, searching across all contacts and then restoring the folder scope. Returns 0 on
    ''' success, -112 for an ID that is not a valid GUID, -442 after a runtime error, or the
    ''' non-zero SearchByCriteria code. Any non-zero result is also shown in a message box.
    ''' </summary>
    Public Function mySearchForContactLinks(mainform As DbmainFrm, ByVal sEntryID As String, Optional sSearchDescription As String = "Contact Links") As Long


        'called when a user selects display the contact links
        'searches all contacts for the links of the specified contact

        Const SUBR_NAME As String = "mySearchForContactLinks"

        Dim iRetCode As Long
        Dim bSaveScope As Boolean
        On Error GoTo ErrorHandler
        Dim sErr As String = ""
        Dim sSaveScopeID As String = ""
        Dim sSaveScopeName As String = ""
        Dim u As AccItemIDs = Nothing
        Dim udata As AccItemID = Nothing

        If Not AccGuidHelper.IsValidGuid(sEntryID, "B") Then
            iRetCode = -112 'invalid EID
            sErr = "Invalid Contact ID: " & sEntryID
        End If

        If iRetCode = 0 Then
            sSaveScopeID = mainform.SRDisplay.FolderScopeID
            sSaveScopeName = mainform.SRDisplay.FolderScopeName

            mainform.SRDisplay.SetScopeToAllContacts()

            bSaveScope = True
            u = New AccItemIDs

            udata = New AccItemID
            udata.ItemID = "PEX_ContactLinks"
            udata.ItemData = sEntryID
            u.Add(udata)
            udata = Nothing

            iRetCode = mainform.SRDisplay.SearchByCriteria(u, True,
                    AccPBSRDisplay.SearchResultIndex_Enum.Current, sSearchDescription, False)
            ' The display's own error text is kept for the message shown after L0.
            If iRetCode <> 0 Then
                sErr = mainform.SRDisplay.ErrorDescription
            End If

            ' Scope is restored on the normal path and bSaveScope is cleared. The block after L0
            ' then restores it again only when an error jumped there mid-search.
            mainform.SRDisplay.FolderScopeID = sSaveScopeID
            mainform.SRDisplay.FolderScopeName = sSaveScopeName
            bSaveScope = False

        End If

L0:
        On Error Resume Next

        If bSaveScope = True Then
            mainform.SRDisplay.FolderScopeID = sSaveScopeID
            mainform.SRDisplay.FolderScopeName = sSaveScopeName
            bSaveScope = False
        End If

        udata = Nothing
        u = Nothing

        If iRetCode <> 0 Then
            oaMsgBox(mainform, "Unable to search for the contact links." & System.Environment.NewLine & sErr, "")
        End If

        mySearchForContactLinks = iRetCode

        Exit Function
' Any runtime error records its description, sets -442 and resumes at L0, where error handling
' switches to Resume Next for the cleanup.
ErrorHandler:
        sErr = Err.Description
        iRetCode = -442
        Resume L0

    End Function


    ''' <summary>
    ''' Searches all contacts for the one whose PNA_Eid equals the given ID, quoted for an exact
    ''' match, and shows it in the Current result slot. It restores the folder scope at L0 on both
    ''' the normal and the error path. Returns the SearchByCriteria code, or -99 after a runtime
    ''' error.
    ''' </summary>
    Public Function LookupContact(mainform As DbmainFrm, ByVal sEntryID As String, ByVal sSRDescription As String) As Integer

        'goes to the specified contact in PB

        'done by calling searchbycriteria (1.5) instead of 
        'GoToContact (2) function, because the desired contact
        'may be in a different folder than the current folder.
        '
        'It redirects the cm.SRDisplay to use the 1.5 folder 
        'instead of Search Folder (2) for the goint-to-contact
        'search.  After going to the desired contact in Search
        'Folder 1.5, the cm.SRDisplay is returned to its original
        'folder settings (read: folder context).
        '
        'This sub is generally called by the HyperLink click
        'when searching for links.

        On Error GoTo ErrorHandler

        Const SUBR_NAME As String = "LookupContact"


        Dim iRetCode As Integer
        Dim sSRID As String
        Dim sSRName As String


        sSRID = mainform.SRDisplay.FolderScopeID
        sSRName = mainform.SRDisplay.FolderScopeName

        mainform.SRDisplay.SetScopeToAllContacts()

        Dim udata As New AccItemID
        udata.ItemData = Chr(34) & sEntryID & Chr(34)
        udata.ItemID = "PNA_Eid"



        Dim uSearch As New AccItemIDs
        uSearch.Add(udata)

        iRetCode = mainform.SRDisplay.SearchByCriteria(uSearch, True, AccPBSRDisplay.SearchResultIndex_Enum.Current,
                sSRDescription, False)

        'the contact count for the status bar
        Dim i As Integer

        ' Unlike SetStatusBarContactCount, this count ignores the fast-search limit and uses icon
        ' 4 for every case.
        i = mainform.SRDisplay.ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current)
        If i = 0 Then
            mainform.SetStatusBar("No contacts found", 4)
        ElseIf i = 1 Then
            mainform.SetStatusBar("1 contact found", 4)
        Else
            mainform.SetStatusBar(i.ToString & " contacts found", 4)
        End If

L0:
        On Error Resume Next

        ' Runs on both paths: after the status update, or after ErrorHandler resumes here.
        mainform.SRDisplay.FolderScopeID = sSRID
        mainform.SRDisplay.FolderScopeName = sSRName

        LookupContact = iRetCode

        Exit Function
ErrorHandler:
        iRetCode = -99
        Resume L0

    End Function

#End Region


End Module
End Namespace
