' Keeps two recent-history lists for the main form and lets the user replay entries from them.
' Contact entries are keyed by EntryID: adding one first removes any earlier entry with that ID,
' then appends a fresh one at the end, so IDs stay unique, the newest entry is last and the list
' is held at 100. Each recorded search gets a new GUID key. The search picker finds the chosen
' item by that key and reruns its stored criteria under its stored folder scope. Both pickers open
' a modal dialog owned by the main form and run between gbBusyOn and gBusyOff.
Namespace QUAVABEX
Module DbMainModHistory

    '================================================================
    ' Adds a contact to the specified History contact list
    '
    ' Parameters: uHistoryContacts - list of contacts to add to
    '             sEntryID - contact EntryID
    '             sFirstName/sLastName/sCompany - contact data
    '             IsNew - new contact or existing contact edit
    '
    ' Returns:    Zero if successful, non-zero if error
    '================================================================
    Public Function ContactHistoryAdd(uHistoryContacts As List _
            (Of AccPBHistoryContact), ByVal sEntryID As String, _
            ByVal sFirstName As String, ByVal sLastName As String, _
            ByVal sCompany As String, ByVal IsNew As Boolean) As Integer

        Dim sDescription As String

        ' Any exception, including reading Length on a Nothing name, returns -1. Otherwise the
        ' function reaches End Function and returns the Integer default of zero. That is also the
        ' result when sEntryID fails the GUID check, in which case the list is left unchanged.
        Try
            If AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") Then

                ' Remove entry in list (if found)
                Dim uContact As AccPBHistoryContact = uHistoryContacts.Find _
                    (Function(p) p.EntryID = sEntryID)
                ' Removing the old entry before appending moves a revisited contact to the end
                ' with a new AccessDate, instead of leaving two entries with the same EntryID.
                If uContact IsNot Nothing Then uHistoryContacts.Remove(uContact)

                ' Create string description 

                If (sLastName.Length > 0) AndAlso (sFirstName.Length > 0) Then
                    ' Names are joined as "Last, First" only when both are present; otherwise
                    ' whichever one exists is used alone.
                    sDescription = sLastName & ", " & sFirstName
                Else
                    sDescription = sLastName & sFirstName
                End If

                ' The company is added after " - " only when a name part exists, so "Last, First"
                ' plus "Co" gives "Last, First - Co", while a company alone gives just "Co".
                If (sDescription.Length > 0) AndAlso (sCompany.Length > 0) Then
                    sDescription = sDescription & " - " & sCompany
                Else
                    sDescription = sDescription & sCompany
                End If

                If sDescription.Length = 0 Then sDescription = "no contact info"

                ' Add the entry to list
                uHistoryContacts.Add(New AccPBHistoryContact With {.EntryID = _
                    sEntryID, .AccessDate = Now, .Description = _
                    sDescription, .IsNew = IsNew})

                ' Trim list (if necessary)
                If uHistoryContacts.Count > 100 Then uHistoryContacts.RemoveAt(0)
            End If

        Catch ex As Exception
            Return -1
        End Try

    End Function

    '================================================================
    ' Shows history of contacts selected by user and allows
    ' selection
    '
    ' Parameters: mainform - the main form
    '================================================================
    Public Sub SelectHistoryContact(mainform As DbmainFrm)

        ' bBusy keeps the value gbBusyOn returned so that the gBusyOff call at the end receives
        ' it, even after a step has failed under Resume Next.
        Dim bBusy As Boolean
        Dim sEID As String

        On Error Resume Next

        bBusy = gbBusyOn()
        sEID = ""

        mainform.ActiveControl = mainform.panelSR

        If mainform.HistoryContacts.Count <= 0 Then

            oaMsgBox(mainform, "You have no contacts in your history list.", "")

        Else

            Using HistoryContactFrm As New frmHistoryContactsNet

                With HistoryContactFrm
                    Call .SetupForm(mainform.HistoryContacts)
                    Cursor.Current = Cursors.Default
                    .ShowDialog(mainform)

                    ' The edit choice is tested first. If the dialog reports both a valid edit ID
                    ' and a valid lookup ID, the contact is opened for editing and no lookup is
                    ' done.
                    If AccGuidHelper.IsValidGuidAndNotNullGuid(.sEditEntryID, "B") Then

                        sEID = .sEditEntryID
                        Call DbMainModContactEdit.EditContact(mainform, sEID)

                    ElseIf AccGuidHelper.IsValidGuidAndNotNullGuid(.sLookupEntryID, "B") Then

                        sEID = .sLookupEntryID
                        Call LookupContact(mainform, sEID, "History Lookup")
                    End If

                    .Close()
                End With

            End Using
        End If

        Call gBusyOff(bBusy)

    End Sub


    '================================================================
    ' Shows history of searches and allows selection
    '
    ' Parameters: mainform - the main form
    '================================================================
    Public Sub SelectHistorySearch(mainform As DbmainFrm)

        Dim bBusy As Boolean
        Dim uCriteria As AccItemIDs

        Dim sFolderID As String
        Dim sFolderName As String
        Dim sDescription As String

        On Error Resume Next

        bBusy = gbBusyOn()

        uCriteria = Nothing
        sFolderID = ""
        sFolderName = ""
        sDescription = ""

        mainform.ActiveControl = mainform.panelSR

        If mainform.HistorySearchItems.Count <= 0 Then

            oaMsgBox(mainform, "You have no searches in your history list.", "")

        Else

            Cursor.Current = Cursors.WaitCursor

            Using HistorySearchFrm As New frmHistorySearchItemsNet

                Dim uSearch As AccPBHistorySearchItem

                With HistorySearchFrm
                    Call .SetupForm(mainform.HistorySearchItems)
                    Cursor.Current = Cursors.Default
                    .ShowDialog(mainform)

                    ' The dialog's selected key is matched back to the stored item; a blank key
                    ' yields Nothing, and the search is then skipped.
                    uSearch = FindSearchItem(.sSelectedKey, _
                        mainform.HistorySearchItems)

                    If uSearch IsNot Nothing Then

                        Cursor.Current = Cursors.WaitCursor
                        mainform.Refresh()

                        'SAVE CURRENT FOLDER SCOPE
                        sFolderID = mainform.SRDisplay.FolderScopeID
                        ' The user's current folder scope is saved here and restored after the
                        ' search. The stored search runs in the scope it was recorded under, and
                        ' that scope is not left in place afterwards.
                        sFolderName = mainform.SRDisplay.FolderScopeName

                        'GET SEARCH CRITERIA
                        uCriteria = uSearch.Criteria
                        sDescription = uSearch.Description

                        'SET FOLDER SCOPE
                        mainform.SRDisplay.FolderScopeID = uSearch.FolderID
                        mainform.SRDisplay.FolderScopeName = uSearch.FolderName

                        'DO THE SEARCH
                        mainform.SRDisplay.SearchByCriteria(uCriteria, _
                            True, AccPBSRDisplay.SearchResultIndex_Enum.Current, _
                            sDescription, False)

                        'RESET FOCUS ON SEARCH RESULT PANEL
                        mainform.ActiveControl = mainform.panelSR

                        'UPDATE STATUS BAR
                        Call SetStatusBarContactCount(mainform)

                        'RESTORE FOLDER SCOPE
                        mainform.SRDisplay.FolderScopeID = sFolderID
                        mainform.SRDisplay.FolderScopeName = sFolderName
                    End If

                    .Close()
                End With

            End Using
        End If

        Call gBusyOff(bBusy)

        Cursor.Current = Cursors.Default

    End Sub

    Private Function FindSearchItem(ByVal sKey As String, _
        items As List(Of AccPBHistorySearchItem)) As AccPBHistorySearchItem

        ' A Nothing, empty or whitespace key returns Nothing without scanning; otherwise Find
        ' returns the first item whose Key equals sKey exactly.
        If String.IsNullOrWhiteSpace(sKey) Then Return Nothing
        Return items.Find(Function(p) p.Key = sKey)

    End Function

    Public Function SearchHistoryAdd(mainform As DbmainFrm, _
            ByVal sFolderID As String, _
            ByVal sFolderName As String, _
            ByVal sDescription As String, _
            uSearch As AccItemIDs) As Integer

        Dim RetVal As Integer
        Dim uNewSearch As AccPBHistorySearchItem

        On Error GoTo HandleError

        ' An entry is recorded only when both the folder ID and the description are non-blank;
        ' otherwise nothing is added and zero is returned.
        If (Not String.IsNullOrWhiteSpace(sFolderID)) AndAlso _
            (Not String.IsNullOrWhiteSpace(sDescription)) Then

            ' The new GUID key in "B" format is what FindSearchItem later matches against the
            ' picker's selection.
            uNewSearch = New AccPBHistorySearchItem With {.Key = _
                AccGuidHelper.CreateGUID("B"), .FolderID = sFolderID, _
                .FolderName = sFolderName, .Description = sDescription, _
                .SearchDate = Now, .Criteria = uSearch}

            mainform.HistorySearchItems.Add(uNewSearch)
        End If

ExitProc:

        On Error Resume Next
        Return RetVal

HandleError:

        ' Any runtime error lands here, sets -1 and resumes at ExitProc, so the single Return
        ' serves both outcomes.
        RetVal = -1
        Resume ExitProc

    End Function

End Module
End Namespace
