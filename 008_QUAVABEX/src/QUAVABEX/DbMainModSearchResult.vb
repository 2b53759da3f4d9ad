' Operations on the Current search result shown by mainform.SRDisplay: bulk custom-field copying,
' clearing, checking and unchecking, merging and grouping, sorting, selecting a contact by
' EntryID, and text sizing. Many of them run between gbBusyOn and gBusyOff, show a wait cursor
' while working, and hand focus back to panelSR. The dialog-driven ones open a modal form owned by
' the main form, read the user's choices back from its properties after it closes, and only then
' call SRDisplay. Choices that should carry over to the next use, namely the last check range and
' the sort fields, are written back into fields on the main form.
Namespace QUAVABEX
Module DbMainModSearchResult

    '================================================================================
    'Active User wants to copy data from one custom field to another
    'for all contacts in the current search result.
    '
    'Parameters: mainform - the main form
    '================================================================================
    Public Sub myGroupCopyCustom(mainform As DbmainFrm)

        ' lError gates each stage, which runs only while it is still 0. -32 marks an empty result,
        ' -54 a dialog closed without choosing to copy, and -99 an unexpected error. Only paths
        ' that also set sError show a message, so the -54 path ends silently.
        Dim lError As Integer
        Dim sError As String
        Dim bOverwrite As Boolean
        Dim sFieldGUIDFrom As String
        Dim sFieldGUIDTo As String

        On Error GoTo HandleError

        sError = ""
        sFieldGUIDFrom = ""
        sFieldGUIDTo = ""

        Dim bBusy As Boolean
        ' bBusy is set after On Error GoTo is armed, and the cleanup block passes it back to
        ' gBusyOff on every exit path.
        bBusy = gbBusyOn()

        If (Not gPBUserRights.Contact_GroupChange) Then

            oaMsgBox(mainform, "You do not have permission to use " _
                & "this feature." & Environment.NewLine & _
                "Contact your network administrator for more " _
                & "information.", "")

        Else

            'HOW MANY ARE THERE?
            If mainform.SRDisplay.ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current) <= 0 Then
                lError = -32
                sError = "This feature operates on the" _
                    & " Current Search Result, which is empty."
            End If

            'ASK USER WHAT TO COPY
            If lError = 0 Then

                Using LookupFrm As New frmCopyFieldData

                    ' A non-zero result from SetupForm skips both the dialog and the copy, and the
                    ' message then includes the form's ErrorDescription.
                    lError = LookupFrm.SetupForm( _
                        mainform.mContactEditFields)

                    If lError = 0 Then

                        With LookupFrm
                            Cursor.Current = Cursors.Default
                            .ShowDialog(mainform)

                            ' The field choices and the overwrite flag are read only when the user
                            ' confirmed the copy.
                            If Not .bCopy Then
                                lError = -54
                            Else
                                bOverwrite = .bOverwrite
                                sFieldGUIDFrom = .FieldGUIDFrom
                                sFieldGUIDTo = .FieldGUIDTo
                            End If

                        End With

                    Else
                        sError = "Unable to load the custom fields." & _
                            Environment.NewLine & LookupFrm.ErrorDescription

                    End If

                End Using

            End If

            'NOW COPY FROM SOURCE FIELD TO DESTINATION FIELD
            'FOR EACH CONTACT IN CURRENT SR LIST
            If lError = 0 Then
                mainform.Refresh()
                ' The form stays disabled for the length of the copy; TidyUpAndExit re-enables it
                ' on every path, including after an error.
                mainform.Enabled = False

                ' CurrentSREidList supplies the EntryIDs to process, and the personal dashboard is
                ' refreshed only when the copy returns 0.
                lError = CustomFieldCopyForSR(mainform, _
                    sFieldGUIDFrom, sFieldGUIDTo, bOverwrite, _
                    mainform.CurrentSREidList())

                If lError = 0 Then
                    Call RefreshPersonalDashboard(mainform, "")
                End If

            End If

        End If

TidyUpAndExit:

        On Error Resume Next
        mainform.Enabled = True

        If sError.Length > 0 Then
            oaMsgBox(mainform, sError, "")
        End If

        Call gBusyOff(bBusy)

        ' Exit Sub keeps normal completion from falling through into the error handler below.
        Exit Sub

HandleError:

        ' The error text is built before Resume TidyUpAndExit, so the cleanup block is what
        ' displays it.
        sError = "Unexpected error in CopyCustomFields:" & _
            Environment.NewLine & Err.Description

        lError = -99

        Resume TidyUpAndExit

    End Sub


    '================================================================================
    'Active User wants to clear the current search result
    '
    'Parameters: mainform - the main form
    '================================================================================
    Public Sub myClearSR(mainform As DbmainFrm)

        On Error Resume Next

        'NEED TO ASK?
        If mainform.SRDisplay.ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current) > 0 Then

            'CLEAR!
            If oaMsgBoxYesNo(mainform, "Are you sure you want " _
                & "to clear the Current Search Result?", "", False, False) Then
                ' The user is asked only when the result has contacts, and clearing happens only
                ' on a Yes. Focus returns to panelSR in every case.
                mainform.SRDisplay.ClearSearchResult(AccPBSRDisplay.SearchResultIndex_Enum.Current, False)
                mainform.SetStatusBar("Current Search Result cleared", 4)
            End If
        End If

        mainform.ActiveControl = mainform.panelSR

    End Sub

    Public Sub myRemoveActiveEntry(mainform As DbmainFrm)
        On Error Resume Next
        Cursor.Current = Cursors.WaitCursor
        Dim bBusy As Boolean = gbBusyOn()

        mainform.SRDisplay.RemoveActiveEntry(AccPBSRDisplay.SearchResultIndex_Enum.Current)
        mainform.ActiveControl = mainform.panelSR
        Call gBusyOff(bBusy)

        Cursor.Current = Cursors.Default
    End Sub

    '================================================================
    'Flip to the other Search Result Tab
    '
    '   Parameters: mainform - the main form
    '================================================================
    Public Sub myActivateSR2(mainform As DbmainFrm)
        Try
            ' Whichever of the two tab options is currently checked, the other one is set checked
            ' instead.
            If mainform.optSRTab0.Checked Then
                mainform.optSRTab1.Checked = True
            Else
                mainform.optSRTab0.Checked = True
            End If
        Catch 'ignore errors
        End Try
    End Sub

    '================================================================
    'Merge the two Search Result Contact lists (main and backup)
    '   and make the resulting list the current SR
    '
    '   Parameters: mainform - the main form
    '================================================================
    Public Sub mySRMergeAll(mainform As DbmainFrm)
        On Error Resume Next
        Cursor.Current = Cursors.WaitCursor
        Dim bBusy As Boolean = gbBusyOn()

        ' A non-zero MergeAll result is reported together with SRDisplay.ErrorDescription; the
        ' busy flag and cursor are reset either way.
        If mainform.SRDisplay.MergeAll() <> 0 Then
            oaMsgBox(mainform, "Unable to successfully merge the lists." _
                & Environment.NewLine & mainform.SRDisplay.ErrorDescription, "")
        End If

        mainform.ActiveControl = mainform.panelSR
        Call gBusyOff(bBusy)

        Cursor.Current = Cursors.Default
    End Sub


    '================================================================
    'Group Search Result contacts with like data together
    '
    '   Parameters: mainform - the main form
    '================================================================
    Public Sub mySRGroupCommon(mainform As DbmainFrm)
        On Error Resume Next
        Cursor.Current = Cursors.WaitCursor

        mainform.SRDisplay.GroupCommon()
        mainform.ActiveControl = mainform.panelSR

        Cursor.Current = Cursors.Default
    End Sub


    '================================================================
    'Remove the common data from the Search Result contacts
    '
    '   Parameters: mainform - the main form
    '================================================================
    Public Sub mySRRemoveCommon(mainform As DbmainFrm)
        On Error Resume Next
        Cursor.Current = Cursors.WaitCursor

        mainform.SRDisplay.RemoveCommon()
        mainform.ActiveControl = mainform.panelSR

        Cursor.Current = Cursors.Default
    End Sub

    '================================================================
    'Remove the Unchecked contacts from the SR
    '
    '   Parameters: mainform - the main form
    '================================================================
    Public Sub mySRKeepChecked(mainform As DbmainFrm)
        On Error Resume Next
        Cursor.Current = Cursors.WaitCursor
        Dim bBusy As Boolean = gbBusyOn()

        mainform.SRDisplay.KeepCheckedEntries(AccPBSRDisplay.SearchResultIndex_Enum.Current)

        Call gBusyOff(bBusy)
        Cursor.Current = Cursors.Default
    End Sub

    '================================================================
    'Remove the Checked contacts from the SR
    '
    '   Parameters: mainform - the main form
    '================================================================
    Public Sub mySRKeepUnchecked(mainform As DbmainFrm)

        Dim bBusy As Boolean
        ' Finally guarantees gBusyOff and the default cursor even if KeepUncheckedEntries throws;
        ' the exception itself is discarded.
        Try
            Cursor.Current = Cursors.WaitCursor
            bBusy = gbBusyOn()
            mainform.SRDisplay.KeepUncheckedEntries(AccPBSRDisplay.SearchResultIndex_Enum.Current)
        Catch 'just ignore any errors
        Finally
            Call gBusyOff(bBusy)
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    '================================================================
    'Check all the contacts in the SR
    '
    '   Parameters: mainform - the main form
    '================================================================
    Public Sub mySRCheckAll(mainform As DbmainFrm)

        Dim bBusy As Boolean
        Try
            Cursor.Current = Cursors.WaitCursor
            bBusy = gbBusyOn()
            mainform.SRDisplay.SetAllChecked(AccPBSRDisplay.SearchResultIndex_Enum.Current)
        Catch 'just ignore any errors
        Finally
            Call gBusyOff(bBusy)
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    '================================================================
    'Uncheck all the contacts in the SR
    '
    '   Parameters: mainform - the main form
    '================================================================
    Public Sub mySRUncheckAll(mainform As DbmainFrm)
        On Error Resume Next

        Cursor.Current = Cursors.WaitCursor
        Dim bBusy As Boolean = gbBusyOn()

        mainform.SRDisplay.ClearAllChecked(AccPBSRDisplay.SearchResultIndex_Enum.Current)
        mainform.SetStatusBar("All Contacts Unchecked", 4)

        Call gBusyOff(bBusy)
        Cursor.Current = Cursors.Default
    End Sub

    Public Sub mySRCheckRange(mainform As DbmainFrm)
        On Error Resume Next
        Dim bBusy As Boolean = gbBusyOn()
        ' No dialog is shown when the Current result has no contacts.
        Dim lMaxCount As Integer = mainform.SRDisplay.ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current)
        If lMaxCount > 0 Then
            Using CheckContactsForm As New frmCheckContactsNet
                With CheckContactsForm
                    ' If the result size has changed since the last use, the remembered range is
                    ' reset to 0..0, so a range chosen for a different list is not offered again.
                    ' The new size is then recorded.
                    If mainform.LastSelectCount <> lMaxCount Then
                        mainform.LastSelectStart = 0
                        mainform.LastSelectEnd = 0
                    End If
                    mainform.LastSelectCount = lMaxCount
                    .SetupForm(lMaxCount, mainform.LastSelectStart, _
                        mainform.LastSelectEnd, mainform.LastHighlightContact)

                    Cursor.Current = Cursors.Default
                    .ShowDialog(mainform)
                    ' Choices are stored back only when the dialog reports OK. SelectAll,
                    ' SelectNone and SelectRange are tested in that order, so the first one that
                    ' is true wins.
                    If .bOK Then
                        Cursor.Current = Cursors.WaitCursor
                        mainform.LastSelectStart = .SelectStart
                        mainform.LastSelectEnd = .SelectEnd
                        mainform.LastHighlightContact = .HighlightContact

                        If .SelectAll Then

                            mainform.SRDisplay.SetAllChecked(AccPBSRDisplay.SearchResultIndex_Enum.Current)
                            mainform.SetStatusBar("All Contacts Checked", 4)

                        ElseIf .SelectNone Then

                            mainform.SRDisplay.ClearAllChecked(AccPBSRDisplay.SearchResultIndex_Enum.Current)
                            mainform.SetStatusBar("All Contacts Unchecked", 4)

                        ElseIf .SelectRange Then

                            ' The dialog's range is 1-based. It must start at 1 or more and must
                            ' not end before it starts; otherwise no checks change.
                            If (mainform.LastSelectStart <= mainform.LastSelectEnd) _
                                AndAlso (mainform.LastSelectStart > 0) Then

                                ' All checks are cleared first so that only the range ends up
                                ' checked. For example, start 3 and end 7 become indices 2 to 6,
                                ' and the status bar shows "5 Checked".
                                mainform.SRDisplay.ClearAllChecked(AccPBSRDisplay.SearchResultIndex_Enum.Current)
                                mainform.SRDisplay.SetCheckedByRange( _
                                    mainform.LastSelectStart - 1, _
                                    mainform.LastSelectEnd - 1, True, _
                                    AccPBSRDisplay.SearchResultIndex_Enum.Current)

                                If .HighlightContact Then
                                    ' MoveTo takes the same 0-based index, making the first
                                    ' contact of the range the active one.
                                    mainform.SRDisplay.MoveTo(mainform.LastSelectStart - 1)
                                End If

                                mainform.SetStatusBar(Format((mainform.LastSelectEnd - _
                                    mainform.LastSelectStart + 1), "") & _
                                    " Checked", 4)

                            End If

                        End If
                    End If
                End With
                CheckContactsForm.Close()
            End Using
        End If

        Call gBusyOff(bBusy)
        Cursor.Current = Cursors.Default
    End Sub


    '================================================================
    'Present list of fields and allow the user to sort the S/R
    'listing by one or more fields.
    'Parameters:
    '   ByVal sDefaultFieldID As String = ""
    '
    'Returns: Zero
    '================================================================
    Public Function mySortSearchResult(mainform As DbmainFrm, _
            Optional ByVal sDefaultFieldID As String = "") As Integer

        On Error Resume Next

        Dim lNewSortFieldsCount As Integer
        ' An upper bound of 2 gives three slots, indices 0 to 2, for sort field IDs and their
        ' directions.
        Dim sNewSortFieldIDs(2) As String
        Dim bNewSortIsDescending(2) As Boolean

        Dim bNewSortIsAdvanced As Boolean

        Dim bBusy As Boolean = gbBusyOn()

        ' A result with zero or one contact has nothing to sort, so the dialog is not opened.
        If mainform.SRDisplay.ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current) <= 1 Then

            oaMsgBox(mainform, "There is nothing in the Search Result" _
                & " to sort.", "")

        Else

            Using MainSortByForm As New frmSortBy

                With MainSortByForm

                    If sDefaultFieldID.Length > 0 Then

                        ' A default field other than the create-date and last-edit-date fields
                        ' opens the dialog in advanced mode. It is preloaded as the single,
                        ' ascending sort field.
                        If (sDefaultFieldID <> "PNA_CreateDate") AndAlso _
                            (sDefaultFieldID <> "PNA_LastEditDate") Then

                            bNewSortIsAdvanced = True
                        End If

                        lNewSortFieldsCount = 1
                        sNewSortFieldIDs(0) = sDefaultFieldID
                        bNewSortIsDescending(0) = False

                        Call .SetupForm(bNewSortIsAdvanced, _
                            lNewSortFieldsCount, sNewSortFieldIDs, _
                            bNewSortIsDescending, mainform.mContactEditFields)

                    ElseIf mainform.mlSortFieldsCount > 0 Then

                        ' Without a default field, the last sort stored on the main form is
                        ' offered; with no previous sort, the dialog starts with no fields.
                        Call .SetupForm(mainform.mbSortIsAdvanced, _
                            mainform.mlSortFieldsCount, _
                            mainform.msSortFieldIDs, _
                            mainform.mbSortDescending, _
                            mainform.mContactEditFields)

                    Else

                        Call .SetupForm(False, 0, sNewSortFieldIDs, _
                            bNewSortIsDescending, mainform.mContactEditFields)

                    End If

                    .ShowDialog(mainform)

                    ' The count and fields are read back after the dialog closes. A count of 0
                    ' leaves both the current sort and the stored settings untouched.
                    lNewSortFieldsCount = .SortFieldsCount
                    bNewSortIsAdvanced = .SortIsAdvanced

                    'GET NEW SORT FIELDS LISTING
                    If lNewSortFieldsCount > 0 Then

                        For Index As Integer = 0 To lNewSortFieldsCount - 1

                            sNewSortFieldIDs(Index) = .SortFieldID(Index)

                            bNewSortIsDescending(Index) = _
                                .SortDescending(Index)

                        Next Index

                    End If

                End With

                MainSortByForm.Close()

            End Using

            'VALID FIELD TO SORT ON?

            If lNewSortFieldsCount > 0 Then

                'NEW SORT
                mainform.mbSortIsAdvanced = bNewSortIsAdvanced
                ' Storing the new settings on the main form is what lets the next call preload
                ' them into the dialog.
                mainform.mlSortFieldsCount = lNewSortFieldsCount

                mainform.Refresh()

                With mainform.SRDisplay

                    ' The old sort keys are cleared before the new ones are added in order, so the
                    ' first field becomes the primary key; SortByFields then applies them all.
                    Call .SortByFieldsClear(AccPBSRDisplay.SearchResultIndex_Enum.Current)

                    For Index As Integer = 0 To lNewSortFieldsCount - 1

                        mainform.msSortFieldIDs(Index) = sNewSortFieldIDs(Index)
                        mainform.mbSortDescending(Index) = bNewSortIsDescending(Index)
                        Call .SortByFieldsAdd( _
                            sNewSortFieldIDs(Index), _
                            bNewSortIsDescending(Index), _
                            AccPBSRDisplay.SearchResultIndex_Enum.Current)

                    Next Index

                    Call .SortByFields(AccPBSRDisplay.SearchResultIndex_Enum.Current)
                End With
            End If

        End If

        Call gBusyOff(bBusy)

        Return 0

    End Function


    '================================================================
    ' Select a contact in the search result by its EntryID
    '
    '    Parameters: ByVal sEntryID As String
    'Returns: True if contact found, False if contact not
    'in search result
    '================================================================
    Public Function SelectContactInSR(mainform As DbmainFrm, ByVal sEntryID As String) As Boolean
        Dim bReturn As Boolean
        Dim lIndex As Integer

        On Error Resume Next

        ' The active entry is checked first, so a contact that is already selected needs no
        ' lookup. Otherwise EntryIDIndex gives its position, and a negative value means it is not
        ' in the Current result.
        If mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current) = sEntryID Then
            bReturn = True
        End If

        If Not bReturn Then
            lIndex = mainform.SRDisplay.EntryIDIndex(sEntryID, AccPBSRDisplay.SearchResultIndex_Enum.Current)

            If lIndex >= 0 Then
                bReturn = True
                ' MoveTo makes the found contact the active one.
                mainform.SRDisplay.MoveTo(lIndex)
            End If
        End If

        Return bReturn
    End Function

    '================================================================
    ' Select a contact in the search result by its entry ID (EID).
    '
    '  Parameters:
    '    psEntryID - contact's entryID
    '    bSkipCurrentSearchResultCheck - if set to true it will skip the
    '        current search result and search the database for the contact by EID.
    'Returns: True if contact found, False if contact not
    'in search result
    '================================================================
    Public Function SelectContact(mainform As DbmainFrm, _
            ByVal sEntryID As String, _
            Optional ByVal bSkipCurrentSearchResultCheck As Boolean = False) As Boolean

        Dim bReturn As Boolean
        Dim lIndex As Integer
        Dim sText As String

        On Error Resume Next

        sText = "Contact Link"

        ' This check applies even when bSkipCurrentSearchResultCheck is True, because the flag
        ' skips only the index lookup in the Current result.
        If mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current) = sEntryID Then

            bReturn = True
        End If

        If (bReturn = False) AndAlso (bSkipCurrentSearchResultCheck = False) Then

            lIndex = mainform.SRDisplay.EntryIDIndex(sEntryID, AccPBSRDisplay.SearchResultIndex_Enum.Current)

            If lIndex >= 0 Then

                bReturn = True
                mainform.SRDisplay.MoveTo(lIndex)
            End If
        End If

        If bReturn = False Then


            'SAVE CURRENT FOLDER SCOPE
            Dim sFolderID As String = mainform.SRDisplay.FolderScopeID
            ' When the contact was not found, a search over all contacts by EntryID replaces the
            ' Current result. The caller's folder scope is saved before this and put back
            ' afterwards, so only the result changes.
            Dim sFolderName As String = mainform.SRDisplay.FolderScopeName

            'SET FOLDER SCOPE
            mainform.SRDisplay.SetScopeToAllContacts()

            'SET CRITERIA TO EID
            Dim uCriteria As AccItemIDs = New AccItemIDs From { _
                New AccItemID With {.ItemID = "PNA_Eid", .ItemData = sEntryID} _
                }

            'DO THE SEARCH
            Dim lReturn As Integer = mainform.SRDisplay.SearchByCriteria(uCriteria, True, _
                    AccPBSRDisplay.SearchResultIndex_Enum.Current, sText, False)

            ' A zero from SearchByCriteria is taken as success, and any other value as not found.
            If lReturn = 0 Then
                bReturn = True
            End If

            'RESTORE FOLDER SCOPE
            mainform.SRDisplay.FolderScopeID = sFolderID
            mainform.SRDisplay.FolderScopeName = sFolderName
        End If

        Return bReturn
    End Function

    '================================================================
    'Set Main S/R text size to one of the text sizes
    'setup in the list
    'Parameters: bRedraw as Boolean (if true force S/R to redraw using
    '   the new text size)
    '================================================================
    Public Sub mySetSRTextSize(mainform As DbmainFrm, bRedraw As Boolean)

        ' Any exception is swallowed, so a failure partway through leaves the controls already
        ' updated at the new size and the rest unchanged.
        Try

            Dim lTextSize As Single

            ' Out-of-range sizes are clamped to 0..3 and written back, so the stored setting stays
            ' valid; for example, 5 becomes 3.
            If mainform.miSRTextSize < 0 Then
                mainform.miSRTextSize = 0
            ElseIf mainform.miSRTextSize > 3 Then
                mainform.miSRTextSize = 3
            End If

            ' After clamping, 0 falls to Case Else and gets 9.75 points. Sizes 1, 2 and 3 rise in
            ' 1.5-point steps to 11.25, 12.75 and 14.25.
            Select Case mainform.miSRTextSize
                Case 1
                    lTextSize = 11.25F
                Case 2
                    lTextSize = 12.75F
                Case 3
                    lTextSize = 14.25F
                Case Else
                    lTextSize = 9.75F
            End Select

            ' Each control keeps its own font family and takes only the new size, so the result
            ' panel and the six tree views change together.
            mainform.panelSR.Font = New System.Drawing.Font( _
                mainform.panelSR.Font.FontFamily, lTextSize)
            mainform.tvFolders.Font = New System.Drawing.Font( _
                mainform.tvFolders.Font.FontFamily, lTextSize)
            mainform.tvAllPB.Font = New System.Drawing.Font( _
                mainform.tvAllPB.Font.FontFamily, lTextSize)
            mainform.tvCampaignGroups.Font = New System.Drawing.Font( _
                mainform.tvCampaignGroups.Font.FontFamily, lTextSize)
            mainform.tvCampaigns.Font = New System.Drawing.Font( _
                mainform.tvCampaigns.Font.FontFamily, lTextSize)
            mainform.tvImportFolders.Font = New System.Drawing.Font( _
                mainform.tvImportFolders.Font.FontFamily, lTextSize)
            mainform.tvWebsites.Font = New System.Drawing.Font( _
                mainform.tvWebsites.Font.FontFamily, lTextSize)

            ' Dimensions are recalculated before DrawDisplay so that the redraw uses the new font
            ' size. Without bRedraw, the fonts are set but the display is not redrawn here.
            If bRedraw Then
                mainform.mSRDisplay.CalculateDimensions()
                mainform.mSRDisplay.DrawDisplay(-1)
            End If

        Catch ex As Exception
        End Try


    End Sub

End Module
End Namespace
