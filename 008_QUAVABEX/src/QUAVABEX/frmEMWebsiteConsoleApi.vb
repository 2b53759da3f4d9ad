' Lists website console items fetched through ApiEWebsiteConsole and lets the user create, copy,
' edit, delete, undelete, preview or pick one, depending on which public Setup function configured
' the form. A caller must call one of those Setup functions before showing the form. Each one
' resets the mode flags, sets its own, and runs mySetupForm, which arranges the tool strips and
' then calls mySetupFormPart2 to fetch the items (myLoadItems) and fill the list view
' (myLoadList). Every action that saves something sets mbChanged, fetches the items again and
' reloads the list, selecting the affected ID. Failures come back as nonzero integer codes, with
' the text left in msErrorDescription for the click handlers to show, and after closing the caller
' reads OK, SelectedID and Changed.
Namespace QUAVABEX
Public Class frmEMWebsiteConsoleApi
    ''' <summary>
    ''' Text of the latest failure; every worker that returns a nonzero code leaves its message
    ''' here, and several clear it before they start.
    ''' </summary>
    Private msErrorDescription As String
    ''' <summary>
    ''' Set only by myOK after a valid selection, and reset by each setup, so it is False when the
    ''' form is closed any other way.
    ''' </summary>
    Private mbOK As Boolean
    ''' <summary>
    ''' Raised after a successful new, copy, edit, delete, properties save or undelete, and reset by
    ''' each setup; callers read it to know whether to refresh their own data.
    ''' </summary>
    Private mbChanged As Boolean
    ''' <summary>
    ''' Set only by myOK and cleared by setup, by a new myOK attempt and by Close, so it stays empty
    ''' unless the user confirmed a pick.
    ''' </summary>
    Private msSelectedID As String
    ''' <summary>
    ''' Items from the last fetch; Nothing before loading, after a failed fetch and after a failed
    ''' setup. List rows are keyed by WebsiteID and looked up again in here by every action, so a
    ''' key missing from this list is treated as no selection.
    ''' </summary>
    Private mWebsiteList As List(Of DorvaZa.EWebsite.ConsoleItem)
    ''' <summary>
    ''' Passed to both API list calls in myLoadItems and read after loading to decide whether the
    ''' View All button survives; no other line in this class assigns it.
    ''' </summary>
    Private mbCanViewAll As Boolean
    ''' <summary>
    ''' When True, items whose IsHidden is set are listed as well; flipped by Show Inactive, forced
    ''' on in undelete mode and after an undelete.
    ''' </summary>
    Private mbShowHidden As Boolean
    ''' <summary>
    ''' Chooses the all-items API call over the access-view call; toggled by View All and cleared by
    ''' mySetupInit.
    ''' </summary>
    Private mbShowAll As Boolean
    ''' <summary>
    ''' Mode flags below are set by the public Setup functions and read by setup, myLoadList and
    ''' myOK to decide which buttons show and which picks are allowed.
    ''' </summary>
    Private mbSetupForActiveOnly As Boolean
    Private mbSetupForEdit As Boolean
    Private mbSetupForSelect As Boolean
    Private mbSetupForSelectOnly As Boolean
    Private mbSetupForUndelete As Boolean
    ''' <summary>
    ''' Year first with zero-padded fields, so sorting the date columns as plain text gives the same
    ''' order as sorting by time.
    ''' </summary>
    Private mSortableDateFormat As String = "yyyy-MM-dd HH:mm"
    ''' <summary>
    ''' Serves as the upper bound of the label and width arrays, which gives them slots 0 to 5, and
    ''' as the column count passed to SetColumns; slots 0 to 4 are filled.
    ''' </summary>
    Private Const mcColumnCount As Integer = 5

    Public ReadOnly Property ErrorDescription As String
        Get
            ' Turns Nothing into an empty string so callers can concatenate or test Length without
            ' a null check.
            If IsNothing(msErrorDescription) Then msErrorDescription = ""
            Return msErrorDescription
        End Get
    End Property

    Public ReadOnly Property Changed As Boolean
        Get
            Return mbChanged
        End Get
    End Property

    Public ReadOnly Property OK As Boolean
        Get
            Return mbOK
        End Get
    End Property

    ''' <summary>
    ''' Prompt for the select modes; it must be set before the Setup call, because mySetupForm reads
    ''' it then, and a blank value falls back to the default text.
    ''' </summary>
    Public Property SelectMessage As String
    Public ReadOnly Property SelectedID As String
        Get
            If IsNothing(msSelectedID) Then msSelectedID = ""
            Return msSelectedID
        End Get
    End Property
    ''' <summary>
    ''' Counts every fetched item, hidden ones included, while ListCount counts only the rows on
    ''' screen; myUndelete uses this count to tell whether the picker has anything to offer.
    ''' </summary>
    Public ReadOnly Property ItemCount As Integer
        Get
            If mWebsiteList Is Nothing Then
                Return 0
            Else
                Return mWebsiteList.Count
            End If
        End Get
    End Property
    Public ReadOnly Property ListCount As Integer
        Get
            Return lvwItems.ListCount
        End Get
    End Property

    ''' <summary>
    ''' Default indexed property: gives the row's key only when the index is in range and the key is
    ''' still among the fetched items; in every other case it gives an empty string.
    ''' </summary>
    Default Public ReadOnly Property ListItemID(index As Integer) As String
        Get
            Dim s As String = ""
            If (index >= 0 And
                lvwItems.ListCount > index) Then
                Dim sID As String = lvwItems.ItemKey(index)
                If ApiEWebsiteConsole.IsWebsiteIDFound(mWebsiteList, sID) Then
                    s = sID
                End If
            End If
            Return s
        End Get
    End Property

    ''' <summary>
    ''' Clears the mode flags so a form set up a second time does not keep the earlier mode;
    ''' mbShowHidden is reset by mySetupForm instead, and mbCanViewAll is left as it is.
    ''' </summary>
    Private Sub mySetupInit()
        mbShowAll = False
        mbSetupForActiveOnly = False
        mbSetupForEdit = False
        mbSetupForSelect = False
        mbSetupForSelectOnly = False
        mbSetupForUndelete = False
    End Sub

    ''' <summary>
    ''' Edit mode shows the edit strip but not the select strip, and returns mySetupForm's code,
    ''' which is 0 on success.
    ''' </summary>
    Public Function SetupForEdit() As Integer
        mySetupInit()
        mbSetupForEdit = True
        Return mySetupForm()
    End Function
    ''' <summary>
    ''' Plain select mode shows both strips, and myLoadList also shows the new, copy, edit and
    ''' delete buttons.
    ''' </summary>
    Public Function SetupForSelect(sDefaultID As String) As Integer
        mySetupInit()
        mbSetupForSelect = True
        Return mySetupForm(sDefaultID)
    End Function
    ''' <summary>
    ''' Select-only mode in which myOK refuses a pick whose IsHidden is set (-124); the item-editing
    ''' buttons stay hidden.
    ''' </summary>
    Public Function SetupForSelectActiveOnly(sDefaultID As String) As Integer
        mySetupInit()
        mbSetupForActiveOnly = True
        mbSetupForSelectOnly = True
        Return mySetupForm(sDefaultID)
    End Function

    ''' <summary>
    ''' Same as SetupForSelectActiveOnly but without the active-only check, so a hidden item can be
    ''' picked.
    ''' </summary>
    Public Function SetupForSelect_SendEmails(sDefaultID As String) As Integer
        mySetupInit()
        mbSetupForSelectOnly = True
        Return mySetupForm(sDefaultID)
    End Function
    ''' <summary>
    ''' Used by myUndelete on a second instance of this form: it shows only the select strip, and
    ''' the Deleted column replaces Active.
    ''' </summary>
    Public Function SetupForUndelete() As Integer
        mySetupInit()
        mbSetupForUndelete = True
        Return mySetupForm()
    End Function
    ''' <summary>
    ''' Common setup: clears the session results, arranges the strips from the mode flags, loads
    ''' through part 2, then removes View All when the load did not grant it. Returns 0, -211 or a
    ''' code from part 2.
    ''' </summary>
    Private Function mySetupForm(Optional sDefaultID As String = "") As Integer
        ''Return Values:
        '' 0 - Success
        '' -211 Unable to setup form.
        Dim iReturn As Integer ''Assume success.

        ' Clearing every result first means a form reused for another Setup call starts with no
        ' selection, no change and no stale filter.
        msErrorDescription = ""
        mbChanged = False
        mbOK = False
        msSelectedID = ""
        mWebsiteList = Nothing
        mbShowHidden = False

        Try

            Me.Icon = My.Resources.ico101
            ''Setup Form
            ToolStripSelect.Visible = (mbSetupForSelect Or mbSetupForSelectOnly Or mbSetupForUndelete)
            ' Select modes use the caller's message; undelete mode uses its own prompt; edit mode
            ' leaves the label text as designed.
            If (mbSetupForSelect Or
                mbSetupForSelectOnly) Then
                If (String.IsNullOrWhiteSpace(SelectMessage)) Then
                    tslMessage.Text = "Please select an item below."
                Else
                    tslMessage.Text = SelectMessage
                End If

            ElseIf (mbSetupForUndelete) Then
                tslMessage.Text = "Please select the item to 'undelete'."
            End If

            ' Undelete mode hides this strip, so the undelete picker offers only selection.
            ToolStripEdit.Visible = (mbSetupForEdit Or
                mbSetupForSelect Or
                mbSetupForSelectOnly)

            ' Part 2 is the reusable load step; refresh, View All and undelete call it again
            ' without repeating the strip setup above.
            iReturn = mySetupFormPart2(sDefaultID)

            If (iReturn = 0) Then
                ' mbCanViewAll is read only after part 2 has loaded, which is why this step comes
                ' last. The button and separator are removed from the strip rather than hidden,
                ' and the Contains checks stop a second setup on the same form from failing.
                If mbCanViewAll = False Then
                    If ToolStripEdit.Items.Contains(Me.sepViewAll) Then
                        ToolStripEdit.Items.Remove(Me.sepViewAll)
                    End If
                    If ToolStripEdit.Items.Contains(Me.tsbViewAll) Then
                        ToolStripEdit.Items.Remove(Me.tsbViewAll)
                    End If
                End If
            End If
        Catch ex As Exception
            iReturn = -211
            msErrorDescription = "Unable to setup form: " & ex.ToString
        End Try

        ' Leaves ItemCount at 0 after any failure, so myUndelete's picker reports no items.
        If iReturn <> 0 Then
            ''If failed reset filter
            mWebsiteList = Nothing
        End If
        Return iReturn
    End Function
    ''' <summary>
    ''' Fetches items and then rebuilds the view, keeping sDefaultID selected when it is listed;
    ''' returns the first nonzero code, or -210 on an exception.
    ''' </summary>
    Private Function mySetupFormPart2(sDefaultID As String) As Integer
        ''Return Values:
        '' 0 - Success
        '' -210 Unable to setup form part 2.
        Dim iReturn As Integer ''Assume success.

        msErrorDescription = ""

        Try
            ' The list is rebuilt only after a successful fetch. After a failed fetch the old rows
            ' stay on screen while mWebsiteList may be Nothing, so actions on those rows report
            ' that nothing is selected.
            iReturn = myLoadItems()
            If (iReturn = 0) Then
                iReturn = myLoadList(sDefaultID)
            End If
        Catch ex As Exception
            iReturn = -210
            msErrorDescription = "Unable to setup form part 2: " & ex.ToString
        End Try

        Return iReturn
    End Function

    ''' <summary>
    ''' Fills mWebsiteList from one of two API calls, both given the undelete flag and mbCanViewAll,
    ''' with msErrorDescription passed along.
    ''' </summary>
    Private Function myLoadItems() As Integer
        ''Return Values:
        '' 0 - Success
        '' -101 Unable call API.
        Dim iReturn As Integer ''Assume success.

        Try
            If (mbShowAll) Then
                mWebsiteList = ApiEWebsiteConsole.GetWebsiteConsoleAllAsList(mbSetupForUndelete, mbCanViewAll, msErrorDescription)
            Else
                mWebsiteList = ApiEWebsiteConsole.GetWebsiteConsoleAccessViewAsList(mbSetupForUndelete, mbCanViewAll, msErrorDescription)
            End If
            ' A Nothing result is a failure (-101); an empty list is a success with nothing to
            ' show.
            If mWebsiteList Is Nothing Then
                iReturn = -101
            End If
        Catch ex As Exception
            iReturn = -211
            msErrorDescription = "Unable load items: " & ex.ToString
        End Try
        Return iReturn
    End Function


    ''' <summary>
    ''' Rebuilds the view from mWebsiteList without fetching: it sets the columns, adds one row per
    ''' visible item keyed by WebsiteID, sorts by name, selects sSelectKey if that row was added or
    ''' else the first row, then updates the buttons. Show Inactive relies on this to re-filter
    ''' items already held.
    ''' </summary>
    Private Function myLoadList(Optional sSelectKey As String = "") As Integer
        ''Return Values:
        '' 0 - Success
        '' -212 Unable to load the list.
        Dim iReturn As Integer ''Assume success.

        msErrorDescription = ""
        Dim bHasData As Boolean = False
        Dim bFound As Boolean = False
        Try
            iReturn = mySetListColumns()
            If iReturn = 0 Then
                ' With ?. a Nothing list makes the comparison Nothing, which If treats as False,
                ' so a missing list just gives an empty view with the new columns.
                If mWebsiteList?.Count > 0 Then
                    Dim saListRowData(5) As String
                    ' In undelete mode every fetched item is listed whatever its IsHidden value.
                    If mbSetupForUndelete Then
                        mbShowHidden = True
                    End If
                    ' The same row array is overwritten for each item before AddRow is called.
                    lvwItems.BeginLoading()
                    For Each oItem In mWebsiteList
                        If (mbShowHidden OrElse oItem.IsHidden = False) Then
                            saListRowData(0) = oItem.Name

                            ' Dates arrive as UTC and are shown in local time with the sortable
                            ' format.
                            saListRowData(1) = oItem.EditUTCDate.ToLocalTime().ToString(mSortableDateFormat)
                            saListRowData(2) = oItem.CreateUTCDate.ToLocalTime().ToString(mSortableDateFormat)
                            ' Column 3 holds the deletion time in undelete mode, otherwise Active
                            ' Yes or No as the inverse of IsHidden, matching the label set in
                            ' mySetListColumns.
                            If (mbSetupForUndelete) Then
                                saListRowData(3) = oItem.DeleteUTCDate.ToLocalTime().ToString(mSortableDateFormat)
                            Else
                                If (oItem.IsHidden) Then
                                    saListRowData(3) = "No"
                                Else
                                    saListRowData(3) = "Yes"
                                End If
                            End If

                            saListRowData(4) = oItem.OwnerName

                            ' bFound is set only for a row that is actually added, so a hidden
                            ' item with the wanted key does not count and the selection falls back
                            ' to row 0.
                            If oItem.WebsiteID = sSelectKey Then
                                bFound = True
                            End If
                            bHasData = True
                            ' The first AddRow failure stops the loop and keeps its code;
                            ' EndLoading below still runs.
                            iReturn = lvwItems.AddRow(oItem.WebsiteID, saListRowData)
                            If iReturn <> 0 Then
                                msErrorDescription = "Unable to add the item to the list. " & oItem.WebsiteID
                                Exit For
                            End If
                        End If
                    Next
                    lvwItems.EndLoading()
                End If
            End If

            ' Buttons are updated only on success; with no rows nothing is selected.
            If iReturn = 0 Then
                If bHasData Then
                    ' The view is sorted ascending by column 0 (Name) before selecting, so row 0
                    ' is the first item by name.
                    Me.lvwItems.SortBy(0, True)
                    If bFound Then
                        lvwItems.SelectRow(sSelectKey)
                    Else
                        lvwItems.SelectRow(0)
                    End If

                End If

                ' Item-editing buttons appear only in edit and plain select modes; select-only,
                ' active-only and undelete modes hide them.
                Dim bTemp = (mbSetupForEdit Or mbSetupForSelect)
                tsbNew.Visible = bTemp
                tsbCopy.Visible = bTemp
                tsbEdit.Visible = bTemp
                tsbDelete.Visible = bTemp
                tsbUndelete.Visible = bTemp
                sepNew.Visible = bTemp
                sepCopy.Visible = bTemp
                sepEdit.Visible = bTemp
                sepDelete.Visible = bTemp
                sepUndelete.Visible = bTemp

                ' Per-item buttons need at least one row; New stays enabled.
                tsbCopy.Enabled = bHasData
                tsbEdit.Enabled = bHasData
                tsbDelete.Enabled = bHasData
                tsbProperties.Enabled = bHasData
                tsbView.Enabled = bHasData

                ' The caption names what the next click will do: Hide Inactive while hidden items
                ' are listed.
                tsbShowInactive.Text = IIf(mbShowHidden, "Hide Inactive", "Show Inactive").ToString
            End If

        Catch ex As Exception
            iReturn = -212
            msErrorDescription = "Unable to load the list: " & ex.ToString
        End Try

        Return iReturn
    End Function

    ''' <summary>
    ''' Sets the five column labels and widths for the current mode on a cleared view; returns
    ''' SetColumns' code, or -213 on an exception.
    ''' </summary>
    Private Function mySetListColumns() As Integer
        ''Return Values:
        '' 0 - Success
        '' -213 Unable to set the list columns.
        Dim iReturn As Integer ''Assume success.

        Try
            Dim saColumnLabel(mcColumnCount) As String
            Dim iColumnWidth(mcColumnCount) As Integer
            saColumnLabel(0) = "Name"
            saColumnLabel(1) = "Edited"
            saColumnLabel(2) = "Created"
            ' The label and width of column 3 follow the mode: Deleted at 130 to fit a timestamp,
            ' Active at 50 for Yes or No.
            If mbSetupForUndelete Then
                saColumnLabel(3) = "Deleted"
            Else
                saColumnLabel(3) = "Active"
            End If
            saColumnLabel(4) = "Owner"
            iColumnWidth(0) = 180
            iColumnWidth(1) = 130
            iColumnWidth(2) = 130
            iColumnWidth(3) = 50
            If mbSetupForUndelete Then
                iColumnWidth(3) = 130
            Else
                iColumnWidth(3) = 50
            End If

            iColumnWidth(4) = 100

            With lvwItems
                .Clear()
                iReturn = .SetColumns(mcColumnCount, saColumnLabel, iColumnWidth, True)
            End With
        Catch ex As Exception
            iReturn = -213
            msErrorDescription = "Unable to set the list columns: " & ex.ToString
        End Try
        Return iReturn
    End Function

    ''' <summary>
    ''' Each toolbar handler runs its worker, shows msErrorDescription when the code is nonzero, and
    ''' puts focus back on the list.
    ''' </summary>
    Private Sub tsbNew_Click(sender As Object, e As EventArgs) Handles tsbNew.Click
        Dim iReturn As Integer = myNew()
        If (iReturn <> 0) Then
            MAIN1.oaMsgBox(Me, msErrorDescription, "")
        End If
        lvwItems.Focus()

    End Sub
    ''' <summary>
    ''' Runs the edit form as a wizard for a new item with an empty source ID. After a save it sets
    ''' mbChanged, fetches again and selects the saved ID; a cancelled wizard returns 0 and changes
    ''' nothing.
    ''' </summary>
    Private Function myNew() As Integer
        Dim iReturn As Integer = 0
        Try
            Dim bAdded As Boolean = False
            Dim sID As String = ""
            Using dlg As New frmEMWebsiteEditApi
                iReturn = dlg.SetupForm(True, "")
                If iReturn = 0 Then
                    iReturn = dlg.StartWizard(Me)
                    If iReturn = 0 Then
                        bAdded = dlg.Saved
                        If bAdded Then
                            sID = dlg.SavedWebsiteID
                        End If
                        dlg.Close()
                    Else
                        msErrorDescription = dlg.ErrorDescription
                    End If
                Else
                    msErrorDescription = dlg.ErrorDescription
                End If
            End Using
            ' The reload happens only when the wizard reports a save.
            If (iReturn = 0 And bAdded) Then
                mbChanged = True
                iReturn = myLoadItems()
                If (iReturn = 0) Then
                    iReturn = myLoadList(sID)
                End If
            End If
        Catch ex As Exception
            iReturn = -632
            msErrorDescription = "Error in myNew: " & ex.ToString
        End Try

        Return iReturn

    End Function

    ''' <summary>
    ''' Flips the hidden filter and rebuilds the view from the items already fetched, keeping the
    ''' current selection when it is still listed.
    ''' </summary>
    Private Sub tsbShowInactive_Click(sender As Object, e As EventArgs) Handles tsbShowInactive.Click
        mbShowHidden = Not (mbShowHidden)
        ' In undelete mode myLoadList sets mbShowHidden back to True, so the flip has no visible
        ' effect there.
        Dim iReturn As Integer = myLoadList(lvwItems.SelectedKey)
        If (iReturn <> 0) Then
            MAIN1.oaMsgBox(Me, ErrorDescription, "")
        End If
        lvwItems.Focus()
    End Sub

    Private Sub tsbEdit_Click(sender As Object, e As EventArgs) Handles tsbEdit.Click
        Dim iReturn As Integer = myEdit()
        If (iReturn <> 0) Then
            MAIN1.oaMsgBox(Me, msErrorDescription, "")
        End If
        lvwItems.Focus()

    End Sub

    ''' <summary>
    ''' Needs a selected, fetched item with CanEdit set (-123 when nothing is selected, -125 without
    ''' permission), then opens the edit form modally for that ID. A save sets mbChanged and
    ''' reloads, selecting the saved ID.
    ''' </summary>
    Private Function myEdit() As Integer
        Dim iReturn As Integer
        Try

            Dim bSaved As Boolean = False
            Dim sID As String = lvwItems.SelectedKey
            Dim oItem As DorvaZa.EWebsite.ConsoleItem = ApiEWebsiteConsole.FindByWebsiteID(mWebsiteList, sID)
            If (oItem Is Nothing) Then
                iReturn = -123
                msErrorDescription = "Please select an item to edit."
            End If

            ' Each later step runs only while iReturn is 0, so the message of the first failure is
            ' the one kept.
            If (iReturn = 0) Then
                If oItem.CanEdit = False Then
                    iReturn = -125
                    msErrorDescription = "You do not have permission to edit the selected item."
                End If
            End If


            Dim sSavedID As String = ""
            If (iReturn = 0) Then

                Using dlg As New frmEMWebsiteEditApi

                    iReturn = dlg.SetupForm(False, sID)
                    If iReturn = 0 Then
                        ' Unlike new and copy, editing uses a plain modal dialog rather than
                        ' StartWizard.
                        dlg.ShowDialog(Me)
                        bSaved = dlg.Saved
                        If bSaved Then
                            sSavedID = dlg.SavedWebsiteID
                        End If
                        dlg.Close()
                    Else
                        msErrorDescription = dlg.ErrorDescription
                    End If
                End Using
            End If

            If (iReturn = 0 And bSaved) Then
                mbChanged = True
                iReturn = myLoadItems()
                If (iReturn = 0) Then
                    iReturn = myLoadList(sSavedID)
                End If
            End If
        Catch ex As Exception
            iReturn = -632
            msErrorDescription = "Error in myEdit: " & ex.ToString
        End Try

        Return iReturn
    End Function

    Private Sub tsbDelete_Click(sender As Object, e As EventArgs) Handles tsbDelete.Click
        Dim iReturn As Integer = myDelete()
        If (iReturn <> 0) Then
            MAIN1.oaMsgBox(Me, msErrorDescription, "")
        End If
        lvwItems.Focus()
    End Sub

    ''' <summary>
    ''' Needs a selected item with CanDelete set, asks the user to confirm with the item's name
    ''' shown, then sends a DeleteRequest with the shared credentials and the local time zone id.
    ''' </summary>
    Private Function myDelete() As Integer
        Dim iReturn As Integer
        Try
            Dim bSaved As Boolean = False
            Dim oContact As DorvaZa.EWebsite.ConsoleItem = Nothing

            Dim sID As String = lvwItems.SelectedKey

            If (iReturn = 0) Then
                oContact = ApiEWebsiteConsole.FindByWebsiteID(mWebsiteList, sID)
                If (oContact Is Nothing) Then
                    iReturn = -123
                    msErrorDescription = "Please select an item to Delete."
                End If
            End If

            If (iReturn = 0) Then
                If oContact.CanDelete = False Then
                    iReturn = -125
                    msErrorDescription = "You do not have permission to Delete the selected item."
                End If
            End If


            If (iReturn = 0) Then
                ' Declining the prompt leaves bSaved False, so the method returns 0 without
                ' reloading.
                If (MAIN1.oaMsgBoxYesNo(Me, "Are you sure you want to delete the item below?" & _
                            System.Environment.NewLine & System.Environment.NewLine _
                            & oContact.Name, "", True, False)) Then
                    Dim oRequest As DorvaZa.EWebsite.DeleteRequest = New DorvaZa.EWebsite.DeleteRequest
                    With oRequest
                        .aid = ApiCredentials.gApiAid
                        .sid = ApiCredentials.gApiSid
                        .tzid = TimeZoneInfo.Local.Id
                        .WebsiteID = sID
                    End With
                    Dim oClient As OaApiClient.EWebsite.Delete = New OaApiClient.EWebsite.Delete(ApiHttpClient.gApiHttpClient)
                    Dim oResult As DorvaZa.EWebsite.DeleteResult

                    ' A failed call gives -101 with the HTTP error text, a response flagged
                    ' PermissionDenied gives -102, and otherwise IsSaved decides whether anything
                    ' changed.
                    iReturn = oClient.DoAction(oRequest)
                    If iReturn <> 0 Then
                        msErrorDescription = oClient.HttpError.Message
                        iReturn = -101
                    Else
                        oResult = oClient.ResultObject
                        If (oResult.PermissionDenied) Then
                            iReturn = -102
                            msErrorDescription = "Permission denied"
                        Else
                            bSaved = oResult.IsSaved
                        End If
                    End If

                End If
            End If

            If (iReturn = 0) Then
                If (bSaved) Then
                    mbChanged = True
                    iReturn = myLoadItems()
                    If (iReturn = 0) Then
                        ' No key is passed, so after the reload the first row by name is selected.
                        iReturn = myLoadList()
                    End If
                End If
            End If
        Catch ex As Exception
            iReturn = -634
            msErrorDescription = "Error in myDelete: " & ex.ToString
        End Try
        Return iReturn

    End Function

    Private Sub tsbProperties_Click(sender As Object, e As EventArgs) Handles tsbProperties.Click
        Dim iReturn As Integer = myProperties()
        If (iReturn <> 0) Then
            MAIN1.oaMsgBox(Me, msErrorDescription, "")
        End If
        lvwItems.Focus()
    End Sub

    ''' <summary>
    ''' Opens the properties form for the selected item. If it reports IsSaved, the items are
    ''' fetched again and the same ID stays selected, and the wait cursor set for the reload is
    ''' restored in Finally whatever the outcome.
    ''' </summary>
    Private Function myProperties() As Integer
        Dim iReturn As Integer
        Try
            Dim bSaved As Boolean = False

            Dim sID As String = lvwItems.SelectedKey()
            Dim oContact As DorvaZa.EWebsite.ConsoleItem = ApiEWebsiteConsole.FindByWebsiteID(mWebsiteList, sID)
            If (oContact Is Nothing) Then
                iReturn = -123
                msErrorDescription = "Please select an item."
            End If

            If (iReturn = 0) Then
                Using dlg As New frmEMWebsitePropertiesApi
                    iReturn = dlg.SetupForm(oContact.WebsiteID)
                    If iReturn <> 0 Then
                        msErrorDescription = dlg.ErrorDescription
                    Else
                        dlg.ShowDialog(Me)
                        bSaved = dlg.IsSaved
                        dlg.Close()
                    End If
                End Using
            End If

            If (iReturn = 0) Then
                If (bSaved) Then
                    mbChanged = True
                    Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
                    iReturn = myLoadItems()
                    If (iReturn = 0) Then
                        iReturn = myLoadList(sID)
                    End If
                End If
            End If

        Catch ex As Exception
            iReturn = -634
            msErrorDescription = "Error in myProperties: " & ex.ToString
        Finally
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
        End Try
        Return iReturn
    End Function

    ''' <summary>
    ''' A failed check keeps the form open with focus on the list; only success closes it.
    ''' </summary>
    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        Dim iReturn As Integer = myOK()
        If (iReturn <> 0) Then
            MAIN1.oaMsgBox(Me, msErrorDescription, "")
            lvwItems.Focus()
            Exit Sub ''EXIT SUB
        End If
        Me.Close()

    End Sub

    Private Sub lvwItems_DoubleClick(sender As Object, e As EventArgs) Handles lvwItems.DoubleClick
        ' A double-click acts as OK only while the select strip and OK button are visible, so in
        ' edit mode it does nothing.
        If (tsbOK.Visible = True AndAlso ToolStripSelect.Visible = True) Then
            Dim iReturn As Integer = myOK()
            If (iReturn <> 0) Then
                MAIN1.oaMsgBox(Me, msErrorDescription, "")
                lvwItems.Focus()
                Exit Sub ''EXIT SUB
            End If
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Copies the selected key into msSelectedID and sets mbOK. The key is cleared first, so a
    ''' failed attempt (-123 for no selection, -124 for a hidden item in active-only mode) leaves
    ''' nothing selected.
    ''' </summary>
    Private Function myOK() As Integer
        Dim iReturn As Integer
        Try
            msSelectedID = ""

            Dim sID As String = lvwItems.SelectedKey
            Dim oContact As DorvaZa.EWebsite.ConsoleItem = ApiEWebsiteConsole.FindByWebsiteID(mWebsiteList, sID)
            If (oContact Is Nothing = False) Then
                If mbSetupForActiveOnly AndAlso
                    oContact.IsHidden Then
                    iReturn = -124
                    msErrorDescription = "The item you selected is 'inactive'. Please select an active item or select the 'Properties' button to change the selected one to 'active'."
                Else
                    'OK
                    msSelectedID = sID
                End If
            Else
                iReturn = -123
                msErrorDescription = "Please make a selection."
            End If

            If (iReturn = 0) Then
                mbOK = True
            End If
        Catch ex As Exception
            iReturn = -634
            msErrorDescription = "Error in myOK: " & ex.ToString
        End Try

        Return iReturn
    End Function

    ''' <summary>
    ''' Closing clears the selection; mbOK is left as it is.
    ''' </summary>
    Private Sub tsbClose_Click(sender As Object, e As EventArgs) Handles tsbClose.Click
        msSelectedID = ""
        Me.Close()
    End Sub

    Private Sub tsbUndelete_Click(sender As Object, e As EventArgs) Handles tsbUndelete.Click
        Dim iReturn As Integer = myUndelete()
        If (iReturn <> 0) Then
            MAIN1.oaMsgBox(Me, msErrorDescription, "")
        End If

        lvwItems.Focus()

    End Sub

    ''' <summary>
    ''' Opens a second instance of this form in undelete mode to pick a deleted item, then sends an
    ''' UndeleteRequest for it. On success it reloads this form with hidden items shown and the
    ''' restored ID selected; -144 means the picker had no items.
    ''' </summary>
    Private Function myUndelete() As Integer
        Dim iReturn As Integer
        Dim bChanged As Boolean
        Dim sUndeleteID As String = ""

        Try
            msErrorDescription = ""
            Using dlg As New frmEMWebsiteConsoleApi
                'Get item to undelete...
                With dlg
                    iReturn = .SetupForUndelete()
                    If iReturn = 0 Then
                        ' ItemCount counts fetched items, so the picker is not shown at all when
                        ' the fetch returned an empty list.
                        If .ItemCount > 0 Then
                            .ShowDialog(Me)
                            bChanged = .Changed
                            ' Closing the picker without OK leaves SelectedID empty, which skips
                            ' the request below and returns 0.
                            sUndeleteID = .SelectedID
                        Else
                            iReturn = -144
                            msErrorDescription = "There are no deleted items to 'undelete'."
                        End If
                    Else
                        msErrorDescription = .ErrorDescription
                    End If
                End With
            End Using

            If (iReturn = 0 AndAlso
                sUndeleteID.Length > 0) Then
                Dim oRequest As DorvaZa.EWebsite.UndeleteRequest = New DorvaZa.EWebsite.UndeleteRequest
                With oRequest
                    .aid = ApiCredentials.gApiAid
                    .sid = ApiCredentials.gApiSid
                    .tzid = TimeZoneInfo.Local.Id
                    .WebsiteID = sUndeleteID
                End With
                Dim oClient As OaApiClient.EWebsite.Undelete = New OaApiClient.EWebsite.Undelete(ApiHttpClient.gApiHttpClient)
                Dim oResult As DorvaZa.EWebsite.UndeleteResult

                ' Same failure codes as delete; any response not flagged PermissionDenied counts
                ' as a change.
                iReturn = oClient.DoAction(oRequest)
                If iReturn <> 0 Then
                    msErrorDescription = oClient.HttpError.Message
                    iReturn = -101
                Else
                    oResult = oClient.ResultObject
                    If (oResult.PermissionDenied) Then
                        iReturn = -102
                        msErrorDescription = "Permission denied"
                    Else
                        bChanged = True
                    End If
                End If

            End If

            If (iReturn = 0) Then
                If bChanged Then
                    mbChanged = True
                    ' Showing hidden items lists the restored item whatever its IsHidden value;
                    ' part 2 fetches again and selects it.
                    mbShowHidden = True
                    iReturn = mySetupFormPart2(sUndeleteID)
                End If
            End If

        Catch ex As Exception
            iReturn = -634
            msErrorDescription = "Error in myOK: " & ex.ToString
        End Try

        Return iReturn
    End Function

    Private Sub tsbCopy_Click(sender As Object, e As EventArgs) Handles tsbCopy.Click
        Dim iReturn As Integer = myCopy()
        If (iReturn <> 0) Then
            MAIN1.oaMsgBox(Me, msErrorDescription, "")
        End If
        lvwItems.Focus()

    End Sub

    ''' <summary>
    ''' Works like myNew, but passes the selected item's WebsiteID to SetupForm along with the same
    ''' True flag; unlike myEdit it does not check CanEdit. A save sets mbChanged and reloads,
    ''' selecting the new ID.
    ''' </summary>
    Private Function myCopy() As Integer
        Dim iReturn As Integer
        Try

            Dim bSaved As Boolean = False
            Dim sID As String = lvwItems.SelectedKey
            Dim oItem As DorvaZa.EWebsite.ConsoleItem = ApiEWebsiteConsole.FindByWebsiteID(mWebsiteList, sID)
            If (oItem Is Nothing) Then
                iReturn = -123
                msErrorDescription = "Please select an item to copy."
            End If


            Dim sSavedID As String = ""
            If (iReturn = 0) Then

                Using dlg As New frmEMWebsiteEditApi

                    iReturn = dlg.SetupForm(True, oItem.WebsiteID)
                    If iReturn = 0 Then
                        iReturn = dlg.StartWizard(Me)
                        If iReturn = 0 Then
                            bSaved = dlg.Saved
                            If bSaved Then
                                sSavedID = dlg.SavedWebsiteID
                            End If
                            dlg.Close()
                        Else
                            msErrorDescription = dlg.ErrorDescription
                        End If
                    Else
                        msErrorDescription = dlg.ErrorDescription
                    End If
                End Using
            End If

            If (iReturn = 0 And bSaved) Then
                mbChanged = True
                iReturn = myLoadItems()
                If (iReturn = 0) Then
                    iReturn = myLoadList(sSavedID)
                End If
            End If
        Catch ex As Exception
            iReturn = -632
            msErrorDescription = "Error in myCopy: " & ex.ToString
        End Try

        Return iReturn
    End Function

    Private Sub tsbView_Click(sender As Object, e As EventArgs) Handles tsbView.Click
        Dim iReturn As Integer = myPreview()
        If (iReturn <> 0) Then
            MAIN1.oaMsgBox(Me, Me.msErrorDescription, "")
        End If
        lvwItems.Focus()
    End Sub
    ''' <summary>
    ''' Asks the email service API for the URL of the selected website's index page and opens it
    ''' through clsShellExec3. A FaultException is caught on its own and only its message is kept
    ''' (-242); API failures give -101 or -102 as in delete.
    ''' </summary>
    Private Function myPreview() As Integer
        Dim iReturn As Integer
        Try
            Dim sWebsiteId As String = lvwItems.SelectedKey
            Dim oItem As DorvaZa.EWebsite.ConsoleItem = ApiEWebsiteConsole.FindByWebsiteID(mWebsiteList, sWebsiteId)

            If (oItem Is Nothing) Then
                iReturn = -123
                msErrorDescription = "Please select an item to view."
            End If

            Dim sUrl As String = ""
            If (iReturn = 0) Then
                Dim oRequest As DorvaZa.EmailService.GetWebsitePageUrlRequest = New DorvaZa.EmailService.GetWebsitePageUrlRequest
                With oRequest
                    .aid = ApiCredentials.gApiAid
                    .sid = ApiCredentials.gApiSid
                    .tzid = TimeZoneInfo.Local.Id
                    .WebsiteID = oItem.WebsiteID
                    .PageName = LinkWebsitePageName.Index
                End With
                Dim oClient As OaApiClient.EmailService.GetWebsitePageUrl = New OaApiClient.EmailService.GetWebsitePageUrl(ApiHttpClient.gApiHttpClient)
                Dim oResult As DorvaZa.EmailService.GetWebsitePageUrlResult

                iReturn = oClient.DoAction(oRequest)
                If iReturn <> 0 Then
                    iReturn = -101
                    msErrorDescription = oClient.HttpError.Message
                Else
                    oResult = oClient.ResultObject
                    If (oResult.PermissionDenied) Then
                        iReturn = -102
                        msErrorDescription = "Permission denied"
                    Else
                        sUrl = oResult.PageUrl
                    End If
                End If
            End If

            If (iReturn = 0) Then
                Dim oShell As New clsShellExec3
                oShell.ShellExecuteOpen2(sUrl, "", "")
            End If
        Catch ex As System.ServiceModel.FaultException
            iReturn = -242
            msErrorDescription = ex.Message
        Catch ex As Exception
            iReturn = -634
            msErrorDescription = "Error in myPreview: " & ex.ToString
        End Try

        Return iReturn
    End Function

    Private Sub tsbRefresh_Click(sender As Object, e As EventArgs) Handles tsbRefresh.Click
        Dim iReturn As Integer = myRefresh()
        If (iReturn <> 0) Then
            MAIN1.oaMsgBox(Me, Me.msErrorDescription, "")
        End If
        lvwItems.Focus()
    End Sub
    ''' <summary>
    ''' Fetches and reloads with the current selection key, leaving the mode flags and filters as
    ''' they are.
    ''' </summary>
    Private Function myRefresh() As Integer
        Dim iReturn As Integer
        Try
            Dim sID = lvwItems.SelectedKey
            iReturn = mySetupFormPart2(sID)


        Catch ex As Exception
            iReturn = -632
            msErrorDescription = "Error in myRefresh: " & ex.ToString
        End Try

        Return iReturn
    End Function

    ''' <summary>
    ''' Runs only when the current form fits inside the screen's working area. Each dimension is
    ''' then set to 800 if the area is larger than 800, otherwise to the full area at offset 0, or
    ''' to the minimum size when the area is smaller than that. Any exception is ignored and the
    ''' designed size stays.
    ''' </summary>
    Private Sub frm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Dim sizeWorkingArea As Size = My.Computer.Screen.WorkingArea.Size
            If (sizeWorkingArea.Width >= Me.Size.Width) Then
                If (sizeWorkingArea.Height >= Me.Size.Height) Then

                    Dim sizeNewFrame As Size = My.Computer.Screen.WorkingArea.Size
                    Dim locationNewFrame As Point = Me.Location

                    'Width
                    If (sizeWorkingArea.Width > 800) Then
                        ' Center with width of 800.
                        locationNewFrame.X = locationNewFrame.X - CInt((800 - Me.Size.Width) / 2)
                        ' The form is moved left by half of (800 minus its current width) so it
                        ' grows about its centre: a 600 wide form moves 100 left as it becomes 800
                        ' wide. Height below follows the same rule.
                        sizeNewFrame.Width = 800
                    Else
                        If (sizeWorkingArea.Width < Me.MinimumSize.Width) Then
                            locationNewFrame.X = 0
                            sizeNewFrame.Width = Me.MinimumSize.Width
                        Else
                            locationNewFrame.X = 0
                            sizeNewFrame.Width = sizeWorkingArea.Width
                        End If
                    End If

                    'Height
                    If (sizeWorkingArea.Height > 800) Then
                        ' Center with new height of 800.
                        locationNewFrame.Y = locationNewFrame.Y - CInt((800 - Me.Size.Height) / 2)
                        sizeNewFrame.Height = 800
                    Else
                        If (sizeWorkingArea.Height < Me.MinimumSize.Height) Then
                            locationNewFrame.Y = 0
                            sizeNewFrame.Height = Me.MinimumSize.Height
                        Else
                            locationNewFrame.Y = 0
                            sizeNewFrame.Height = sizeWorkingArea.Height
                        End If
                    End If

                    Me.Size = sizeNewFrame
                    Me.Location = locationNewFrame

                End If
            End If


        Catch ex As Exception

        End Try
    End Sub


#Region "ViewAll"

    ''' <summary>
    ''' Switches between the access-view and all-items fetch and reloads, allowed only while
    ''' mbCanViewAll is set. The current key is kept only if it is among the fetched items, and any
    ''' message left in msErrorDescription, cleared at the start, is shown in Finally.
    ''' </summary>
    Private Sub tsbViewAll_Click(sender As Object, e As EventArgs) Handles tsbViewAll.Click
        Dim iReturn As Integer
        Try
            msErrorDescription = ""
            Dim sSelectKey As String = lvwItems.SelectedKey

            If (ApiEWebsiteConsole.IsWebsiteIDFound(mWebsiteList, sSelectKey) = False) Then
                sSelectKey = ""
            End If

            If (mbCanViewAll = False) Then
                iReturn = -101
                msErrorDescription = "You do not have permission for this feature."
            End If

            If (iReturn = 0) Then
                ' Comparing with False inverts the flag; the caption then names the next action.
                mbShowAll = (mbShowAll = False)
                Dim s As String = Nothing
                If (mbShowAll) Then
                    s = "Hide All"
                Else
                    s = "Show All"
                End If
                tsbViewAll.Text = s
                iReturn = mySetupFormPart2(sSelectKey)
            End If


        Catch ex As Exception
            iReturn = -1023
            Me.msErrorDescription = ex.ToString
        Finally
            If Not String.IsNullOrWhiteSpace(Me.msErrorDescription) Then
                MAIN1.oaMsgBox(Me, Me.msErrorDescription, "")

            End If
        End Try

    End Sub

#End Region

End Class
End Namespace
