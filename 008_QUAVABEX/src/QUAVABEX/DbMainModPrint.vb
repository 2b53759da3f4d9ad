' Menu handlers that print reports and labels from the main form. Each one saves the busy state
' returned by gbBusyOn and shows a wait cursor. It then checks what the job needs, such as a
' non-empty current search result, a selected contact or category nodes, and passes the main
' form's data to a print object: AccPrintPBWizard20 for reports, AccPrintLabelWizard20Api for
' labels. A non-zero return from that object means failure, and its ErrorDescription is shown to
' the user. Every handler ends by passing the saved state to gBusyOff and restoring the default
' cursor, and On Error Resume Next keeps a runtime error in an earlier step from skipping that
' cleanup.
Namespace QUAVABEX
Module DbMainModPrint

' PRINTING/LABEL MENU COMMANDS AND FUNCTIONS

'20040513 Added form based printing processing from Print Form command

Public Sub myPrintMergeFields(ByVal mainform As DbmainFrm)
' Name:        PrintMergeFields
' Purpose:    This Function activates merge field process for all fields

    On Error Resume Next

    Cursor.Current = Cursors.WaitCursor
    ' The value returned here is the busy state from before this call, and it is handed back to
    ' gBusyOff at the end so that the earlier state is restored.
    Dim oldbusy As Boolean = gbBusyOn()
    Dim errorProcessor As New AccPrintPBWizard20
    ' Unlike the listing and search result handlers, this one does not check whether the current
    ' search result is empty before calling the wizard.
    Dim prc As Integer = errorProcessor.PrintMergeFields(mainform, mainform.SRDisplay.CurrentSearchResult, mainform.mContactEditFields, mainform.CategoryCacheNet, mainform.CurrentUserID)
    If prc <> 0 Then
        oaMsgBox(mainform, errorProcessor.ErrorDescription, "")
    End If
    gBusyOff(oldbusy)
    Cursor.Current = Cursors.Default

End Sub

Public Sub myPrintSRListing(ByVal mainform As DbmainFrm)
    ' Print the contents of the search result in the Listing format.
    On Error Resume Next

    Cursor.Current = Cursors.WaitCursor
    Dim oldbusy As Boolean = gbBusyOn()
    ' A count of zero shows a message instead of calling the wizard, so the print code is never
    ' given an empty current search result.
    If mainform.SRDisplay.ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current) > 0 Then
        Dim errorProcessor As New AccPrintPBWizard20
        If errorProcessor.PrintListingOnScreen(mainform, mainform.SRDisplay.CurrentSearchResult, mainform.SRDisplay, mainform.CurrentUserID) <> 0 Then
            oaMsgBox(mainform, errorProcessor.ErrorDescription, "")
        End If
    Else
        oaMsgBox(mainform, "You must do a Search first.  The Current Search Result is empty.", "")
    End If

    gBusyOff(oldbusy)
    Cursor.Current = Cursors.Default

End Sub


Public Sub myContactPrint(ByVal mainform As DbmainFrm)
    On Error Resume Next
    Dim sAccID As String = ""
    Dim guidXmitError As Integer
    Cursor.Current = Cursors.WaitCursor
    Dim oldbusy As Boolean = gbBusyOn()

'-- see if ContactID is defined

If Not IsValidGuid(sAccID, "B") Then

    ' The contact ID is always read from the active entry of the current search result. If it
    ' fails IsValidGuid, the user is told to select a contact and guidXmitError becomes -1, which
    ' skips printing.
    sAccID = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
    If Not IsValidGuid(sAccID, "B") Then
        oaMsgBox(mainform, "You must select a contact.", "")
        guidXmitError = -1
    End If
End If

' guidXmitError starts at 0, the Integer default, so printing runs unless the selection check
' above set it to -1.
If guidXmitError = 0 Then
    Dim errorProcessor As New AccPrintPBWizard20
    If errorProcessor.PrintContact(mainform, mainform.mContactEditFields, sAccID, mainform.CurrentUserID) <> 0 Then
        oaMsgBox(mainform, errorProcessor.ErrorDescription, "")
    End If
End If
' Focus returns to the search result panel whether printing succeeded, failed or was skipped.
mainform.ActiveControl = mainform.panelSR
gBusyOff(oldbusy)
Cursor.Current = Cursors.Default
End Sub

Public Sub myPrintSR(ByVal mainform As DbmainFrm)
' Print the contents of the Search Result / Browse folder.
    On Error Resume Next

    Cursor.Current = Cursors.WaitCursor
    Dim oldbusy As Boolean = gbBusyOn()
    If mainform.SRDisplay.ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current) > 0 Then
        Dim errorProcessor As New AccPrintPBWizard20
        If errorProcessor.PrintSearchResult(mainform, mainform.SRDisplay.CurrentSearchResult, mainform.SRDisplay, mainform.mContactEditFields, mainform.CurrentUserID) <> 0 Then
            oaMsgBox(mainform, errorProcessor.ErrorDescription, "")
        End If
    Else
        oaMsgBox(mainform, "You must do a search first. The Current Search Result is empty.", "")
    End If

    gBusyOff(oldbusy)
    Cursor.Current = Cursors.Default
End Sub

Public Sub myLabelWizContact(ByVal mainform As DbmainFrm)
' Print a label for the currently selected contact.
    On Error Resume Next
    Dim sAccID As String = ""
    Dim guidXmitError As Integer
    Cursor.Current = Cursors.WaitCursor
    Dim oldbusy As Boolean = gbBusyOn()

'-- see if AccountID is defined

    If Not IsValidGuid(sAccID, "B") Then

        sAccID = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
        If Not IsValidGuid(sAccID, "B") Then
            oaMsgBox(mainform, "You must select a contact.", "")
            guidXmitError = -1
        End If
    End If

    If guidXmitError = 0 Then
        Dim errorProcessor As New AccPrintLabelWizard20Api
        ' The label wizard receives gPBUserSettings and the contact ID, whereas the report wizard
        ' in myContactPrint receives the contact edit fields.
        If errorProcessor.PrintContact(mainform, gPBUserSettings, sAccID, mainform.CurrentUserID) <> 0 Then
            oaMsgBox(mainform, errorProcessor.ErrorDescription, "")
        End If
    End If
    mainform.ActiveControl = mainform.panelSR
    gBusyOff(oldbusy)
    Cursor.Current = Cursors.Default
End Sub

Public Sub myLabelWizRetAddr(ByVal mainform As DbmainFrm)
    ' Print the file
    On Error Resume Next

    Cursor.Current = Cursors.WaitCursor
    Dim oldbusy As Boolean = gbBusyOn()
    Dim errorProcessor As New AccPrintLabelWizard20Api
    ' A return address label needs no selected contact or search result, so no precondition is
    ' checked before the call.
    If errorProcessor.PrintReturnAddress(mainform, gPBUserSettings, mainform.CurrentUserID) <> 0 Then
        oaMsgBox(mainform, errorProcessor.ErrorDescription, "")
    End If
    mainform.ActiveControl = mainform.panelSR
    gBusyOff(oldbusy)
    Cursor.Current = Cursors.Default
End Sub

Public Sub myLabelWizSR(ByVal mainform As DbmainFrm)
    ' Print the file
    On Error Resume Next

    Cursor.Current = Cursors.WaitCursor
    Dim oldbusy As Boolean = gbBusyOn()
    If mainform.SRDisplay.ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current) > 0 Then
        Dim errorProcessor As New AccPrintLabelWizard20Api
        ' The label wizard takes the list of entry IDs from the current search result, not the
        ' search result object that the report wizard uses.
        Dim aidList As List(Of String) = mainform.CurrentSREidList()
        If errorProcessor.PrintSearchResult(mainform, gPBUserSettings, aidList, mainform.CurrentUserID) <> 0 Then
            oaMsgBox(mainform, errorProcessor.ErrorDescription, "")
        End If
    Else
        oaMsgBox(mainform, "You must do a search first. The Current Search Result is empty.", "")
    End If

    gBusyOff(oldbusy)
    Cursor.Current = Cursors.Default
End Sub

Public Sub myLabelWizText(ByVal mainform As DbmainFrm)
    On Error Resume Next

    Cursor.Current = Cursors.WaitCursor
    Dim oldbusy As Boolean = gbBusyOn()
    Dim errorProcessor As New AccPrintLabelWizard20Api
    If errorProcessor.PrintText(mainform, gPBUserSettings, mainform.CurrentUserID) <> 0 Then
        oaMsgBox(mainform, errorProcessor.ErrorDescription, "")
    End If

    mainform.ActiveControl = mainform.panelSR
    gBusyOff(oldbusy)
    Cursor.Current = Cursors.Default
End Sub

Public Sub myPrintAllFolders(ByVal mainform As DbmainFrm)
    On Error Resume Next
    Dim oldbusy As Boolean = gbBusyOn()

    Cursor.Current = Cursors.WaitCursor
    Dim errorProcessor As New AccPrintPBWizard20

    ' The folder cache is passed as it is, with no emptiness check, unlike the category handler
    ' below.
    If errorProcessor.PrintAllFolders(mainform, mainform.mFolderCacheNet, mainform.CurrentUserID) <> 0 Then
        oaMsgBox(mainform, errorProcessor.ErrorDescription, "")
    End If
    gBusyOff(oldbusy)
    Cursor.Current = Cursors.Default
End Sub

Public Sub myPrintCats(ByVal mainform As DbmainFrm)
    On Error Resume Next
    Dim oldbusy As Boolean = gbBusyOn()

    Cursor.Current = Cursors.WaitCursor
    ' A tree with a single node counts as having no categories. For example, a Count of 1 shows
    ' the message, while a Count of 2 prints.
    If mainform.tvCat.Nodes.Count > 1 Then

        Dim errorProcessor As New AccPrintPBWizard20
        If errorProcessor.PrintCategories(mainform, mainform.CategoryCacheNet, mainform.CurrentUserID) <> 0 Then
            oaMsgBox(mainform, errorProcessor.ErrorDescription, "")
        End If
    Else
        oaMsgBox(mainform, "This phone book contains no categories.", "")
    End If
    gBusyOff(oldbusy)
    Cursor.Current = Cursors.Default
End Sub

End Module
End Namespace
