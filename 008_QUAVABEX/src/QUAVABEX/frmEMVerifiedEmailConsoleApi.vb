' A list dialog for verified email addresses that runs in one of four modes chosen by the caller:
' editing, selecting, selecting only to send, or picking a deleted item to restore. A caller runs
' one Setup method, checks for a zero return, shows the form, then reads OK, SelectedID and
' Changed. Setup and every change action share one path: myLoadItems fetches the items from the
' console API into mVerifiedEmailList, and myLoadList rebuilds the grid from that cached list,
' filtering hidden rows and reselecting a key. Actions return an integer code and leave their text
' in msErrorDescription, which the click handlers show in a message box. Delete and undelete call
' the remote API directly, while new, edit, copy, properties and status changes go through child
' dialogs and then reload.
Imports QUAVABEX.ApiCredentials

Namespace QUAVABEX
Public Class frmEMVerifiedEmailConsoleApi
    ''' <summary>
    ''' Holds the text of the latest failure; most actions overwrite it with a user message or a
    ''' prefixed exception dump, and the click handlers show it when a call returns nonzero.
    ''' </summary>
    Private msErrorDescription As String
    ''' <summary>
    ''' Never returns Nothing: a missing value is replaced by an empty string on first read.
    ''' </summary>
    Public ReadOnly Property ErrorDescription As String
        Get
            If msErrorDescription Is Nothing Then msErrorDescription = ""
            Return msErrorDescription
        End Get
    End Property
    ''' <summary>
    ''' Set True only by myOK after the selected key is confirmed in the loaded list; cleared again
    ''' at every setup.
    ''' </summary>
    Private mbOK As Boolean
    ''' <summary>
    ''' Becomes True after any saved new, edit, copy, properties, delete, undelete or status change,
    ''' so the caller can tell its own data needs refreshing even when the dialog closes without OK.
    ''' </summary>
    Private mbChanged As Boolean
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
    ''' Custom prompt for the two select modes; when blank or whitespace, the default select text is
    ''' shown instead.
    ''' </summary>
    Public Property SelectMessage As String
    Private msSelectedID As String
    ''' <summary>
    ''' Filled only by myOK; Close clears it, so a caller that reads an empty string knows nothing
    ''' was chosen.
    ''' </summary>
    Public ReadOnly Property SelectedID As String
        Get
            If msSelectedID Is Nothing Then msSelectedID = ""
            Return msSelectedID
        End Get
    End Property
    ''' <summary>
    ''' Cached result of the last fetch; myLoadList draws from this list, and every lookup by key
    ''' (OK, edit, copy, delete, send) checks against it rather than against the grid.
    ''' </summary>
    Private mVerifiedEmailList As Generic.List(Of DorvaZa.EVerifiedEmail.ConsoleItem)
    ''' <summary>
    ''' Passed to both fetch calls, read after a successful setup to decide whether the View All
    ''' button stays on the toolbar, and checked again when that button is clicked.
    ''' </summary>
    Private mbCanViewAll As Boolean
    ''' <summary>
    ''' When False, items flagged hidden are skipped in the grid; undelete mode forces it True, and
    ''' the Show Inactive button toggles it without refetching.
    ''' </summary>
    Private mbShowHidden As Boolean
    ''' <summary>
    ''' Chooses which fetch myLoadItems uses: the full list when True, the access view when False.
    ''' </summary>
    Private mbShowAll As Boolean
    ''' <summary>
    ''' Mode flags: each Setup method calls mySetupInit to clear them and then sets one, and the
    ''' chosen flag decides which toolbars and buttons appear.
    ''' </summary>
    Private mbSetupForEdit As Boolean
    Private mbSetupForSelect As Boolean
    Private mbSetupForSelectOnly As Boolean
    Private mbSetupForUndelete As Boolean
    ''' <summary>
    ''' Counts every fetched item, hidden ones included, so it can be nonzero while the grid shows
    ''' no rows; myUndelete reads it on a child instance to decide whether to open it.
    ''' </summary>
    Public ReadOnly Property ItemCount() As Integer
        Get
            If mVerifiedEmailList Is Nothing Then Return 0
            Return mVerifiedEmailList.Count
        End Get
    End Property
    ''' <summary>
    ''' Rows actually in the grid, after hidden-item filtering.
    ''' </summary>
    Public ReadOnly Property ListCount() As Integer
        Get
            Return Me.lvwItems.ListCount
        End Get
    End Property
    ''' <summary>
    ''' Returns the key of the row at index only when that key is also in the cached list; an
    ''' out-of-range index or an unknown key both give an empty string.
    ''' </summary>
    Public ReadOnly Property ListItemID(ByVal index As Integer) As String
        Get
            Dim sKey As String = ""
            If index >= 0 And Me.lvwItems.ListCount > index Then
                Dim sCandidateKey As String = Me.lvwItems.ItemKey(index)
                If ApiEVerifiedEmailConsole.IsVerifiedEmailIDFound(mVerifiedEmailList, sCandidateKey) = True Then
                    sKey = sCandidateKey
                End If
            End If
            Return sKey
        End Get
    End Property
    ''' <summary>
    ''' Clears the mode flags and mbShowAll but leaves mbShowHidden and mbCanViewAll alone;
    ''' mySetupForm resets mbShowHidden itself.
    ''' </summary>
    Public Sub mySetupInit()
        mbShowAll = False
        mbSetupForEdit = False
        mbSetupForSelect = False
        mbSetupForSelectOnly = False
        mbSetupForUndelete = False
    End Sub
    Public Function SetupForEdit() As Integer
        mySetupInit()
        mbSetupForEdit = True
        Return mySetupForm("")
    End Function
    ''' <summary>
    ''' sDefaultID is selected after loading if it matches a shown row; otherwise the first row is.
    ''' </summary>
    Public Function SetupForSelect(ByVal sDefaultID As String) As Integer
        mySetupInit()
        mbSetupForSelect = True
        Return mySetupForm(sDefaultID)
    End Function
    Public Function SetupForUndelete() As Integer
        mySetupInit()
        mbSetupForUndelete = True
        Return mySetupForm("")
    End Function
    ''' <summary>
    ''' Like SetupForSelect but with the select-only flag, which shows the select and edit strips
    ''' while myLoadList hides the new, copy, edit, delete and undelete buttons.
    ''' </summary>
    Public Function SetupForSelect_SendEmails(ByVal sDefaultID As String) As Integer
        mySetupInit()
        mbSetupForSelectOnly = True
        Return mySetupForm(sDefaultID)
    End Function
    ''' <summary>
    ''' Resets all result state so a reused instance reports nothing from an earlier run, sets up
    ''' the toolbars for the chosen mode, then loads through mySetupFormPart2. Returns 0 on success;
    ''' on any nonzero result the cached list is dropped so ItemCount reads 0.
    ''' </summary>
    Private Function mySetupForm(ByVal sDefaultID As String) As Integer

        msErrorDescription = ""
        mbChanged = False
        mbOK = False
        msSelectedID = ""
        mVerifiedEmailList = Nothing
        mbShowHidden = False

        Dim iReply As Integer

        Try
            Me.Icon = My.Resources.ico101
            ' The select strip appears in select, select-only and undelete modes; the edit strip
            ' below appears in edit and both select modes, so undelete mode shows only the select
            ' strip.
            Me.ToolStripSelect.Visible = (mbSetupForSelect Or mbSetupForUndelete Or mbSetupForSelectOnly)
            If mbSetupForSelect = True Or mbSetupForSelectOnly = True Then
                If String.IsNullOrWhiteSpace(SelectMessage) Then
                    tslMessage.Text = "Please select an item below."
                Else
                    tslMessage.Text = SelectMessage
                End If
            Else
                If mbSetupForUndelete = True Then
                    tslMessage.Text = "Please select the item to 'undelete'."
                End If
            End If

            Me.ToolStripEdit.Visible = (mbSetupForEdit Or mbSetupForSelect Or mbSetupForSelectOnly)

            ' Users not of the Welnoza type have the Verify button and its separator removed from
            ' the edit strip; the Contains checks let setup run again on the same instance after
            ' they are gone.
            If AccLogin4.gCurrentUser.IsUserType_QUAVABEXWelnoza = False Then
                If Me.ToolStripEdit.Items.Contains(sepEditVerify) Then Me.ToolStripEdit.Items.Remove(sepEditVerify)
                If Me.ToolStripEdit.Items.Contains(Me.tsbEditVerify) Then Me.ToolStripEdit.Items.Remove(Me.tsbEditVerify)
            End If

            iReply = mySetupFormPart2(sDefaultID)

            ' The View All decision waits for a successful load, so mbCanViewAll is read only
            ' after the fetch calls have run.
            If iReply = 0 Then
                If mbCanViewAll = False Then
                    If Me.ToolStripEdit.Items.Contains(Me.sepViewAll) Then Me.ToolStripEdit.Items.Remove(Me.sepViewAll)
                    If Me.ToolStripEdit.Items.Contains(Me.tsbViewAll) Then Me.ToolStripEdit.Items.Remove(Me.tsbViewAll)
                End If
            End If

        Catch ex As Exception
            iReply = -211
            msErrorDescription = "Unable to setup form: " & ex.ToString
        End Try

        If iReply <> 0 Then
            mVerifiedEmailList = Nothing
        End If

        Return iReply

    End Function

    ''' <summary>
    ''' Shared reload path used by setup, refresh, View All and undelete: fetch first, then rebuild
    ''' the grid, stopping at the first nonzero code.
    ''' </summary>
    Private Function mySetupFormPart2(ByVal sDefaultID As String) As Integer

        msErrorDescription = ""

        Try

            Dim iReply As Integer = myLoadItems()
            If iReply <> 0 Then Return iReply

            iReply = myLoadList(sDefaultID)
            If iReply <> 0 Then Return iReply

            Return 0

        Catch ex As Exception
            msErrorDescription = "Unable to setup form part 2: " & ex.ToString
            Return -211
        End Try

    End Function
    ''' <summary>
    ''' Replaces the cached list from the API; mbSetupForUndelete is passed so undelete mode asks
    ''' for deleted items. A Nothing result gives -101 with whatever text the fetch left in
    ''' msErrorDescription.
    ''' </summary>
    Private Function myLoadItems() As Integer

        Try

            If mbShowAll = True Then
                mVerifiedEmailList = ApiEVerifiedEmailConsole.GetVerifiedEmailConsoleAllAsList(mbSetupForUndelete, mbCanViewAll, msErrorDescription)
            Else
                mVerifiedEmailList = ApiEVerifiedEmailConsole.GetVerifiedEmailConsoleAccessViewAsList(mbSetupForUndelete, mbCanViewAll, msErrorDescription)
            End If

            If mVerifiedEmailList Is Nothing Then Return -101

            Return 0

        Catch ex As Exception
            msErrorDescription = "Unable load items: " & ex.ToString
            Return -211
        End Try

    End Function

    ''' <summary>
    ''' Year-first, zero-padded 24-hour text, so sorting the date columns as strings matches time
    ''' order.
    ''' </summary>
    Private Const mSortableDateFormat As String = "yyyy-MM-dd HH:mm"
    ''' <summary>
    ''' Seven visible columns; the arrays below are declared with bound 7, which gives eight slots
    ''' of which indices 0 to 6 are used.
    ''' </summary>
    Private Const mcColumnCount As Integer = 7
    ''' <summary>
    ''' Rebuilds the grid from the cached list without refetching: columns are reset, visible items
    ''' added, rows sorted and one selected, then the toolbar buttons are set from the mode and from
    ''' whether any row was added.
    ''' </summary>
    Private Function myLoadList(Optional ByVal sSelectKey As String = "") As Integer

        msErrorDescription = ""

        Try

            Dim bHasRows As Boolean = False
            Dim bFoundSelectedItem As Boolean = False

            Dim iReply As Integer = 0

            iReply = mySetListColumns()
            If iReply <> 0 Then Return iReply

            If Not mVerifiedEmailList Is Nothing Then
                If mVerifiedEmailList.Count > 0 Then

                    Dim aValues(7) As String

                    ' Undelete mode always shows hidden items, since the rows to pick from are the
                    ' deleted ones.
                    If mbSetupForUndelete = True Then
                        mbShowHidden = True
                    End If

                    Me.lvwItems.BeginLoading()

                    For Each oItem In mVerifiedEmailList

                        ' Example: with Show Inactive off, an item whose IsHidden is True is
                        ' skipped, adds no row and cannot become the selected key.
                        If mbShowHidden = True OrElse oItem.IsHidden = False Then
                            aValues(0) = oItem.EmailName
                            aValues(1) = oItem.EmailAddress
                            ' Stored times are UTC and are converted to local time before
                            ' formatting.
                            aValues(2) = oItem.EditUTCDate.ToLocalTime.ToString(mSortableDateFormat)
                            aValues(3) = oItem.CreateUTCDate.ToLocalTime.ToString(mSortableDateFormat)
                            aValues(4) = IIf(oItem.IsVerified = True, "Yes", "No").ToString
                            ' Column 5 changes meaning with the mode: the deletion time when
                            ' undeleting, otherwise "Yes" for active (not hidden) items.
                            If mbSetupForUndelete = True Then
                                aValues(5) = oItem.DeleteUTCDate.ToLocalTime.ToString(mSortableDateFormat)
                            Else
                                aValues(5) = IIf(oItem.IsHidden = True, "No", "Yes").ToString
                            End If
                            aValues(6) = oItem.OwnerName


                            ' Only a key belonging to a shown row counts, so a filtered-out key
                            ' falls back to the first row below.
                            If oItem.VerifiedEmailID = sSelectKey Then bFoundSelectedItem = True

                            bHasRows = True

                            ' The item ID is the row key, which SelectedKey later returns for
                            ' every lookup in the cached list.
                            iReply = lvwItems.AddRow(oItem.VerifiedEmailID, aValues)
                            If iReply <> 0 Then
                                msErrorDescription = "Unable to add the item to the list. " & oItem.VerifiedEmailID
                                Exit For
                            End If
                        End If

                    Next

                    ' Reached even after a failed AddRow, since Exit For only leaves the loop.
                    lvwItems.EndLoading()

                End If
            End If

            If iReply = 0 Then
                If bHasRows = True Then
                    ' Sorting happens before selection, so row 0 is the first item in sorted
                    ' order.
                    Me.lvwItems.SortBy(0, True)
                    If bFoundSelectedItem = True Then
                        lvwItems.SelectRow(sSelectKey)
                    Else
                        lvwItems.SelectRow(0)
                    End If
                End If
                ' Changing buttons are visible only in edit and plain select modes; select-only
                ' and undelete modes hide them.
                Dim bShow As Boolean = mbSetupForEdit Or mbSetupForSelect
                Me.tsbNew.Visible = bShow
                tsbCopy.Visible = bShow
                tsbEdit.Visible = bShow
                tsbDelete.Visible = bShow
                tsbUndelete.Visible = bShow
                sepNew.Visible = bShow
                sepCopy.Visible = bShow
                sepEdit.Visible = bShow
                sepDelete.Visible = bShow
                sepUndelete.Visible = bShow
                ' With no rows, the row actions are disabled so they never run against an empty
                ' grid.
                tsbCopy.Enabled = bHasRows
                tsbEdit.Enabled = bHasRows
                tsbDelete.Enabled = bHasRows
                tsbProperties.Enabled = bHasRows
                tsbSendEmail.Enabled = bHasRows
                tsbShowInactive.Text = IIf(mbShowHidden = True, "Hide Inactive", "Show Inactive").ToString
            End If

            Return iReply

        Catch ex As Exception
            msErrorDescription = "Unable to load the list: " & ex.ToString
            Return -212
        End Try

    End Function

    ''' <summary>
    ''' Clears the grid and sets the seven headers and widths; in undelete mode column 5 becomes a
    ''' wider Deleted column instead of the narrow Active one.
    ''' </summary>
    Private Function mySetListColumns() As Integer

        Try

            Dim aHeaders(7) As String
            Dim aWidths(7) As Integer

            aHeaders(0) = "Name"
            aHeaders(1) = "Email"
            aHeaders(2) = "Edited"
            aHeaders(3) = "Created"
            aHeaders(4) = "Verified"
            aHeaders(5) = IIf(mbSetupForUndelete = True, "Deleted", "Active").ToString
            aHeaders(6) = "Owner"


            aWidths(0) = 130
            aWidths(1) = 200
            aWidths(2) = 130
            aWidths(3) = 130
            aWidths(4) = 55
            aWidths(5) = IIf(mbSetupForUndelete = True, 130, 45)
            aWidths(6) = 100
            With lvwItems
                .Clear()
                Return .SetColumns(mcColumnCount, aHeaders, aWidths, True)
            End With

        Catch ex As Exception
            msErrorDescription = "Unable to set the list columns: " & ex.ToString
            Return -213
        End Try

    End Function
    ''' <summary>
    ''' Each toolbar handler follows one pattern: run the action, show msErrorDescription on a
    ''' nonzero code, then return focus to the grid.
    ''' </summary>
    Private Sub tsbNew_Click(sender As Object, e As EventArgs) Handles tsbNew.Click
        If myNew() <> 0 Then
            oaMsgBox(Me, msErrorDescription, "")
        End If
        Me.lvwItems.Focus()
    End Sub

    ''' <summary>
    ''' The function name doubles as the result variable. Opens the edit dialog for a new item, and
    ''' after a save refetches, selects the new ID and offers to send a verification email if the
    ''' address is unverified.
    ''' </summary>
    Private Function myNew() As Integer

        Try

            Dim bSaved As Boolean = False
            Dim sSavedID As String = ""
            Using frm As New frmEMVerifiedEmailEditApi

                myNew = frm.SetupForm(True, "")

                If myNew = 0 Then
                    frm.ShowDialog(Me)
                    bSaved = frm.Saved
                    If bSaved = True Then sSavedID = frm.SavedVerifiedEmailID
                    frm.Close()
                Else
                    msErrorDescription = frm.ErrorDescription
                End If

            End Using

            If myNew = 0 And bSaved = True Then
                ' Changed is set before the reload, so the caller still learns of the save if
                ' reloading fails.
                mbChanged = True

                myNew = myLoadItems()
                If myNew = 0 Then
                    myNew = myLoadList(sSavedID)
                End If

            End If
            ' The item is read from the reloaded list, so this check sees the server's state of
            ' the saved address.
            If myNew = 0 And bSaved = True Then
                Dim oItem = ApiEVerifiedEmailConsole.FindByVerifiedEmailID(mVerifiedEmailList, sSavedID)
                If Not oItem Is Nothing Then
                    If oItem.IsVerified = False Then
                        ' A Yes leads to mySendEmail2, which checks for a website and asks its own
                        ' confirmation before sending.
                        If oaMsgBoxYesNo(Me, mcVerifyQuestion, "Email Marketing", False, False) Then
                            myNew = mySendEmail2(oItem)
                        End If
                    End If
                End If
            End If

            Return myNew

        Catch ex As System.Exception
            msErrorDescription = "Error in myNew: " & ex.ToString
            Return -632
        End Try

    End Function

    ''' <summary>
    ''' Toggles hidden-item display and redraws from the cached list, keeping the current selection
    ''' if that row is still shown; no fetch is made.
    ''' </summary>
    Private Sub tsbShowInactive_Click(sender As Object, e As EventArgs) Handles tsbShowInactive.Click

        mbShowHidden = Not (mbShowHidden)

        If myLoadList(Me.lvwItems.SelectedKey) <> 0 Then
            oaMsgBox(Me, Me.ErrorDescription, "")
        End If

        Me.lvwItems.Focus()

    End Sub

    Private Sub tsbEdit_Click(sender As Object, e As EventArgs) Handles tsbEdit.Click
        If myEdit() <> 0 Then
            oaMsgBox(Me, msErrorDescription, "")
        End If
        Me.lvwItems.Focus()
    End Sub

    ''' <summary>
    ''' Checks run in order, each only if the previous one passed: a selection, CanEdit, then not
    ''' yet verified, because verified addresses can't be edited here. The first failure sets its
    ''' code and message.
    ''' </summary>
    Private Function myEdit() As Integer

        Try
            Dim iReply As Integer = 0
            Dim bSaved As Boolean = False
            Dim sItemID = Me.lvwItems.SelectedKey
            Dim oItem = ApiEVerifiedEmailConsole.FindByVerifiedEmailID(mVerifiedEmailList, sItemID)

            If oItem Is Nothing Then
                iReply = -123
                msErrorDescription = "Please select an item to edit."
            End If

            If iReply = 0 Then
                If Not oItem.CanEdit Then
                    iReply = -125
                    msErrorDescription = "You do not have permission to edit the selected item."
                End If
            End If
            If iReply = 0 Then
                If oItem.IsVerified Then
                    iReply = -126
                    msErrorDescription = "The selected email has already been verified and can't be edited."
                End If
            End If
            Dim sSavedVerifiedEmailID As String = ""

            If iReply = 0 Then
                Using frm As New frmEMVerifiedEmailEditApi
                    ' False opens the dialog on the existing item with this ID.
                    iReply = frm.SetupForm(False, sItemID)

                    If iReply = 0 Then
                        frm.ShowDialog(Me)
                        bSaved = frm.Saved
                        If bSaved = True Then sSavedVerifiedEmailID = frm.SavedVerifiedEmailID
                        frm.Close()
                    Else
                        msErrorDescription = frm.ErrorDescription
                    End If

                End Using
            End If

            If iReply = 0 And bSaved = True Then
                mbChanged = True

                iReply = myLoadItems()
                If iReply = 0 Then
                    iReply = myLoadList(sSavedVerifiedEmailID)
                End If


            End If
            If iReply = 0 And bSaved = True Then
                ' The item is looked up in the reloaded list, so the prompt and send use the saved data.
                oItem = ApiEVerifiedEmailConsole.FindByVerifiedEmailID(mVerifiedEmailList, sSavedVerifiedEmailID)
                If Not oItem Is Nothing AndAlso oItem.IsVerified = False Then
                    If oaMsgBoxYesNo(Me, mcVerifyQuestion, "Email Marketing", False, False) Then
                        iReply = mySendEmail2(oItem)
                    End If
                End If
            End If

            Return iReply

        Catch ex As System.Exception
            msErrorDescription = "Error in myEdit: " & ex.ToString
            Return -632
        End Try

    End Function

    Private Sub tsbDelete_Click(sender As Object, e As EventArgs) Handles tsbDelete.Click
        If myDelete() <> 0 Then
            oaMsgBox(Me, msErrorDescription, "")
        End If
        Me.lvwItems.Focus()
    End Sub

    ''' <summary>
    ''' Deletes the selected item through the remote API after the selection, permission and a
    ''' Yes/No confirmation naming the item. A successful delete refetches, and myLoadList is called
    ''' without a key, so the first row is selected.
    ''' </summary>
    Private Function myDelete() As Integer

        Try

            Dim iReply As Integer = 0
            Dim bDeleted As Boolean = False
            Dim oItem As DorvaZa.EVerifiedEmail.ConsoleItem = Nothing
            Dim sItemID As String = Me.lvwItems.SelectedKey

            If iReply = 0 Then
                oItem = ApiEVerifiedEmailConsole.FindByVerifiedEmailID(mVerifiedEmailList, sItemID)
                If oItem Is Nothing Then
                    iReply = -123
                    msErrorDescription = "Please select an item to Delete."
                End If
            End If

            If iReply = 0 Then
                If oItem.CanDelete = False Then
                    iReply = -125
                    msErrorDescription = "You do not have permission to Delete the selected item."
                End If
            End If

            If iReply = 0 AndAlso oaMsgBoxYesNo(Me, "Are you sure you want to delete the item below?" & Environment.NewLine & Environment.NewLine & oItem.EmailName, "", True, False) Then
                ' The request carries the global session values and the local time zone ID
                ' alongside the item ID.
                Dim oRequest As New DorvaZa.EVerifiedEmail.DeleteRequest With {
                    .aid = gApiAid,
                    .sid = gApiSid,
                    .tzid = TimeZoneInfo.Local.Id,
                    .VerifiedEmailID = sItemID}
                With New OaApiClient.EVerifiedEmail.Delete(ApiHttpClient.gApiHttpClient)
                    ' A nonzero DoAction is a transport failure whose HTTP error text is reported;
                    ' otherwise the result object decides between permission denied and the saved
                    ' flag.
                    If .DoAction(oRequest) <> 0 Then
                        msErrorDescription = .HttpError.Message
                        iReply = -101 ''Error in processing.
                    Else
                        With .ResultObject
                            If .PermissionDenied = True Then
                                iReply = -102
                                msErrorDescription = "Permission denied"
                            Else
                                ' If the server answers without denial but IsSaved is False, the
                                ' method returns 0 with no reload and no message.
                                bDeleted = (.IsSaved = True)
                            End If
                        End With
                    End If
                End With
            End If

            If iReply = 0 AndAlso bDeleted = True Then

                mbChanged = True
                iReply = myLoadItems()
                If iReply = 0 Then
                    iReply = myLoadList()
                End If

            End If

            Return iReply

        Catch ex As System.Exception
            msErrorDescription = "Error in myDelete: " & ex.ToString
            Return -634
        End Try

    End Function

    Private Sub tsbProperties_Click(sender As Object, e As EventArgs) Handles tsbProperties.Click

        If myProperties() <> 0 Then
            oaMsgBox(Me, msErrorDescription, "")
        End If
        Me.lvwItems.Focus()

    End Sub

    ''' <summary>
    ''' Shows the properties dialog for the selected item; only if that dialog saved does the form
    ''' refetch and reselect the same ID, under a wait cursor that the Finally block restores.
    ''' </summary>
    Private Function myProperties() As Integer

        Try

            Dim iReply As Integer = 0
            Dim bChanged As Boolean = False
            Dim sID = Me.lvwItems.SelectedKey
            Dim oItem = ApiEVerifiedEmailConsole.FindByVerifiedEmailID(mVerifiedEmailList, sID)

            If oItem Is Nothing Then
                iReply = -123
                msErrorDescription = "Please select an item."
            End If

            If iReply = 0 Then

                Using frm As New frmEMVerifiedEmailPropertiesApi
                    iReply = frm.SetupForm(oItem.VerifiedEmailID)
                    If iReply <> 0 Then
                        msErrorDescription = frm.ErrorDescription
                    Else
                        frm.ShowDialog(Me)
                        bChanged = frm.IsSaved
                        frm.Close()
                    End If
                End Using

            End If

            If iReply = 0 Then
                If bChanged = True Then
                    mbChanged = True
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    iReply = myLoadItems()
                    If iReply = 0 Then
                        iReply = myLoadList(sID)
                    End If
                End If
            End If

            Return iReply

        Catch ex As Exception
            msErrorDescription = "Error in myProperties: " & ex.ToString
            Return -634
        Finally
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

    End Function

    ''' <summary>
    ''' A zero from myOK closes the form with OK and SelectedID set; otherwise the form stays open.
    ''' </summary>
    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        If myOK() <> 0 Then
            oaMsgBox(Me, msErrorDescription, "")
            lvwItems.Focus()
        Else
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Double-click selects only when both the OK button and the select strip are visible, so in
    ''' edit mode it does nothing.
    ''' </summary>
    Private Sub lvwItems_DoubleClick(sender As Object, e As EventArgs) Handles lvwItems.DoubleClick
        If tsbOK.Visible = True AndAlso ToolStripSelect.Visible = True Then
            If myOK() <> 0 Then
                oaMsgBox(Me, msErrorDescription, "")
                lvwItems.Focus()
            Else
                Me.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Accepts the selected key only if it is in the cached list; SelectedID is cleared first so a
    ''' failed OK never leaves an earlier choice behind.
    ''' </summary>
    Private Function myOK() As Integer

        Try

            Dim iReply As Integer = 0
            msSelectedID = ""
            Dim sKey As String = Me.lvwItems.SelectedKey()
            If ApiEVerifiedEmailConsole.FindByVerifiedEmailID(mVerifiedEmailList, sKey) IsNot Nothing Then
                msSelectedID = sKey
            Else
                iReply = -123
                msErrorDescription = "Please make a selection."
            End If

            If iReply = 0 Then
                mbOK = True
            End If

            Return iReply

        Catch ex As Exception
            msErrorDescription = "Error in myOK: " & ex.ToString
            Return -634
        End Try

    End Function
    ''' <summary>
    ''' Clearing SelectedID makes Close read as a cancel to the caller, whatever row was
    ''' highlighted.
    ''' </summary>
    Private Sub tsbClose_Click(sender As Object, e As EventArgs) Handles tsbClose.Click
        msSelectedID = ""
        Me.Close()
    End Sub

    Private Sub tsbUndelete_Click(sender As Object, e As EventArgs) Handles tsbUndelete.Click
        If myUndelete() <> 0 Then
            oaMsgBox(Me, msErrorDescription, "")
        End If
        Me.lvwItems.Focus()
    End Sub

    ''' <summary>
    ''' Opens a second instance of this form in undelete mode to pick a deleted item, sends the
    ''' undelete request for it, then refetches this form with hidden items shown and the restored
    ''' ID selected.
    ''' </summary>
    Private Function myUndelete() As Integer

        Dim iReply As Integer
        ' Assigning Nothing to a Boolean gives False.
        Dim bChanged As Boolean = Nothing

        Try

            msErrorDescription = ""
            Dim sID As String = ""

            Using frm As New frmEMVerifiedEmailConsoleApi
                With frm

                    iReply = .SetupForUndelete()

                    If iReply = 0 Then

                        ' ItemCount counts everything the undelete fetch returned; zero means no
                        ' dialog is shown and the code is -144.
                        If .ItemCount > 0 Then
                            .ShowDialog(Me)
                            ' SelectedID is empty unless the user pressed OK in the child, so a
                            ' cancel skips the request below.
                            bChanged = .Changed
                            sID = .SelectedID
                        Else
                            iReply = -144
                            msErrorDescription = "There are no deleted items to 'undelete'."
                        End If

                    Else
                        msErrorDescription = .ErrorDescription
                    End If

                End With
            End Using

            If iReply = 0 AndAlso sID.Length > 0 Then
                Dim oRequest As New DorvaZa.EVerifiedEmail.UndeleteRequest With {
                    .aid = gApiAid,
                    .sid = gApiSid,
                    .tzid = TimeZoneInfo.Local.Id,
                    .VerifiedEmailID = sID}
                With New OaApiClient.EVerifiedEmail.Undelete(ApiHttpClient.gApiHttpClient)
                    If .DoAction(oRequest) <> 0 Then
                        msErrorDescription = .HttpError.Message
                        iReply = -101 ''Error in processing.
                    ElseIf .ResultObject.PermissionDenied = True Then
                        iReply = -102
                        msErrorDescription = "Permission denied"
                    Else
                        bChanged = True
                    End If
                End With
            End If

            If iReply = 0 Then
                If bChanged = True Then
                    Me.mbChanged = True
                    Me.mbShowHidden = True 'So the newly undeleted item shows.
                    ' mySetupFormPart2 refetches and reselects sID; the forced mbShowHidden
                    ' survives because only mySetupForm resets it.
                    iReply = mySetupFormPart2(sID)
                End If
            End If

        Catch ex As System.Exception
            iReply = -634
            msErrorDescription = "Error in myOK: " & ex.ToString
        End Try

        Return iReply

    End Function

    Private Sub tsbCopy_Click(sender As Object, e As EventArgs) Handles tsbCopy.Click
        If myCopy() <> 0 Then
            oaMsgBox(Me, msErrorDescription, "")
        End If
        Me.lvwItems.Focus()
    End Sub
    ''' <summary>
    ''' Opens the edit dialog as a new item with the selected item's ID as its source; after a save,
    ''' the ID the dialog reports is selected and offered for verification, as for a new item.
    ''' </summary>
    Private Function myCopy() As Integer

        Try

            Dim iReply As Integer = 0
            Dim bSaved As Boolean = False
            Dim sItemID = Me.lvwItems.SelectedKey
            Dim oItem = ApiEVerifiedEmailConsole.FindByVerifiedEmailID(mVerifiedEmailList, sItemID)

            If oItem Is Nothing Then
                iReply = -123
                msErrorDescription = "Please select an item to copy."
            End If

            Dim sSavedVerifiedEmailID As String = ""

            If iReply = 0 Then
                Using frm As New frmEMVerifiedEmailEditApi
                    iReply = frm.SetupForm(True, oItem.VerifiedEmailID)

                    If iReply = 0 Then
                        frm.ShowDialog(Me)
                        bSaved = frm.Saved
                        If bSaved = True Then sSavedVerifiedEmailID = frm.SavedVerifiedEmailID
                        frm.Close()
                    Else
                        msErrorDescription = frm.ErrorDescription
                    End If

                End Using
            End If

            If iReply = 0 And bSaved = True Then
                mbChanged = True

                iReply = myLoadItems()
                If iReply = 0 Then
                    iReply = myLoadList(sSavedVerifiedEmailID)
                End If


            End If
            If iReply = 0 And bSaved = True Then
                Dim oItem2 = ApiEVerifiedEmailConsole.FindByVerifiedEmailID(mVerifiedEmailList, sSavedVerifiedEmailID)
                If Not oItem2 Is Nothing Then
                    If oItem2.IsVerified = False Then
                        If oaMsgBoxYesNo(Me, mcVerifyQuestion, "Email Marketing", False, False) Then
                            iReply = mySendEmail2(oItem2)
                        End If
                    End If
                End If
            End If

            Return iReply

        Catch ex As System.Exception
            msErrorDescription = "Error in myCopy: " & ex.ToString
            Return -632
        End Try

    End Function

    Private Sub tsbSendVerifyEmail_Click(sender As Object, e As EventArgs) Handles tsbSendEmail.Click
        If mySendEmail() <> 0 Then
            oaMsgBox(Me, msErrorDescription, "")
        End If
        Me.lvwItems.Focus()
    End Sub
    ''' <summary>
    ''' Looks up the selected row in the cached list and hands it to mySendEmail2, which does the
    ''' checks and the sending.
    ''' </summary>
    Private Function mySendEmail() As Integer

        Try

            Dim iReply As Integer = 0

            Dim sItemID = Me.lvwItems.SelectedKey

            Dim oItem As DorvaZa.EVerifiedEmail.ConsoleItem = ApiEVerifiedEmailConsole.FindByVerifiedEmailID(mVerifiedEmailList, sItemID)

            If oItem Is Nothing Then
                iReply = -123
                msErrorDescription = "Please select an email address to send the verification email."
            Else
                iReply = mySendEmail2(oItem)
            End If


            Return iReply

        Catch ex As Exception
            msErrorDescription = "Error in mySendEmail: " & ex.ToString
            Return -634
        Finally
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

    End Function
    ''' <summary>
    ''' Shared by the Send button and the prompts after new, edit and copy. It refuses Nothing and
    ''' verified items, fetches the accessible website list, requires at least one website, then
    ''' after a Yes sends through the email service using the first website's ID.
    ''' </summary>
    Private Function mySendEmail2(ByVal uItem As DorvaZa.EVerifiedEmail.ConsoleItem) As Integer

        Try

            Dim iReply As Integer = 0

            If uItem Is Nothing Then
                iReply = -123
                msErrorDescription = "The item is set to 'nothing'."
            End If
            If iReply = 0 Then
                If uItem.IsVerified = True Then
                    iReply = -125
                    msErrorDescription = "The email address has already been verified."
                End If
            End If

            Dim sWebsiteID As String = ""

            If iReply = 0 Then

                ' When the list comes back as Nothing, any text the fetch left in
                ' msErrorDescription is appended to the message built below.
                Dim oItems = ApiEWebsiteList.GetWebsiteListAccessViewAsList(msErrorDescription)

                If oItems Is Nothing Then
                    iReply = -101
                    msErrorDescription = "Unable to get the marketing email websites. Open the website console and create a new website." & Environment.NewLine & Environment.NewLine & msErrorDescription
                Else
                    If oItems.Count <= 0 Then
                        iReply = -199
                        msErrorDescription = "To validate an email address, you must have at least one active " & "email marketing website." & Environment.NewLine & "Open the website console and create a new website."
                    Else
                        ' Both branches take the first website, so with three websites the one at
                        ' index 0 is used.
                        If oItems.Count = 1 Then
                            sWebsiteID = oItems(0).WebsiteID
                        Else
                            sWebsiteID = oItems(0).WebsiteID
                        End If
                    End If
                End If

            End If

            If iReply = 0 Then
                If oaMsgBoxYesNo(Me, "Are you sure you want to send the verification email to " & uItem.EmailAddress & "?", "", True, False) Then
                    Dim oService As New QUAVABEX.ApiEmailService.ApiSendVerifyEmail
                    ' The wait cursor covers only the send call; Finally resets it again if the
                    ' call throws.
                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    iReply = oService.SendVerifyEmail(uItem.VerifiedEmailID, sWebsiteID)
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    If iReply <> 0 Then
                        msErrorDescription = oService.ErrorDescription
                    Else
                        ' On success the service's own message is shown, and 0 is returned.
                        oaMsgBox(Me, oService.EmailSentMessage, "")
                    End If
                End If
            End If
            Return iReply

        Catch ex As Exception
            msErrorDescription = "Error in mySendEmail2: " & ex.ToString
            Return -634
        Finally
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

    End Function

    Private Sub tsbRefresh_Click(sender As Object, e As EventArgs) Handles tsbRefresh.Click
        If myRefresh() <> 0 Then
            oaMsgBox(Me, msErrorDescription, "")
        End If
        Me.lvwItems.Focus()
    End Sub
    ''' <summary>
    ''' Refetches from the API and rebuilds the grid, keeping the selected key when it is still
    ''' shown.
    ''' </summary>
    Private Function myRefresh() As Integer

        Try
            Return mySetupFormPart2(lvwItems.SelectedKey)

        Catch ex As Exception
            msErrorDescription = "Error in myRefresh: " & ex.ToString
            Return -632
        End Try

    End Function
    ''' <summary>
    ''' Resizes the form at load to at most 800 by 800 while keeping its center; if the form already
    ''' exceeds the working area in either direction, Exit Try leaves it unchanged, and any failure
    ''' is ignored.
    ''' </summary>
    Private Sub frm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try

            'Set form to good size.
            Dim oSize As Drawing.Size = My.Computer.Screen.WorkingArea.Size
            If oSize.Width < Me.Size.Width Then Exit Try
            If oSize.Height < Me.Size.Height Then Exit Try

            Dim oFormSize As Drawing.Size = My.Computer.Screen.WorkingArea.Size
            Dim oLoc As Drawing.Point = Me.Location
            ' Moving left by half the growth keeps the center: a 600-wide form at X 300 becomes
            ' 800 wide at X 300 - 100 = 200.
            If oSize.Width > 800 Then
                oLoc.X = oLoc.X - CInt((800 - Me.Size.Width) / 2)
                oFormSize.Width = 800
            ElseIf oSize.Width < Me.MinimumSize.Width Then
                oLoc.X = 0
                oFormSize.Width = Me.MinimumSize.Width
            Else
                ' A working area 800 or less wide is filled across its full width from the left
                ' edge.
                oLoc.X = 0
                oFormSize.Width = oSize.Width
            End If
            ' Height follows the same rules as width.
            If oSize.Height > 800 Then
                oLoc.Y = oLoc.Y - CInt((800 - Me.Size.Height) / 2)
                oFormSize.Height = 800
            ElseIf oSize.Height < Me.MinimumSize.Height Then
                oLoc.Y = 0
                oFormSize.Height = Me.MinimumSize.Height
            Else
                oLoc.Y = 0
                oFormSize.Height = oSize.Height
            End If
            Me.Size = oFormSize
            Me.Location = oLoc

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Switches between the access view and the full list when permitted, updates the button text,
    ''' and refetches; the previous selection is kept only if its key is in the current list. Any
    ''' non-empty error text is shown in Finally, whether it came from the permission check, the
    ''' reload or an exception.
    ''' </summary>
    Private Sub tsbViewAll_Click(sender As Object, e As EventArgs) Handles tsbViewAll.Click
        Dim iReply As Integer = 0
        Try
            msErrorDescription = ""
            Dim sSelectedKey As String = Me.lvwItems.SelectedKey

            If ApiEVerifiedEmailConsole.IsVerifiedEmailIDFound(mVerifiedEmailList, sSelectedKey) = False Then sSelectedKey = ""

            If mbCanViewAll = False Then
                iReply = -101
                msErrorDescription = "You do not have permission for this feature."
            End If

            If iReply = 0 Then
                ' The flag is flipped before the reload so myLoadItems uses the other fetch.
                mbShowAll = Not (mbShowAll)
                Dim sText As String = Nothing
                If mbShowAll = True Then
                    sText = "Hide All"
                Else
                    sText = "Show All"
                End If
                Me.tsbViewAll.Text = sText
                iReply = mySetupFormPart2(sSelectedKey)
            End If

        Catch ex As Exception
            iReply = -1023
            msErrorDescription = ex.ToString
        Finally
            If String.IsNullOrWhiteSpace(msErrorDescription) = False Then
                oaMsgBox(Me, msErrorDescription, "")
            End If
        End Try
    End Sub

    Private Sub tsbEditVerify_Click(sender As Object, e As EventArgs) Handles tsbEditVerify.Click
        If myEditVerify() <> 0 Then
            oaMsgBox(Me, msErrorDescription, "")
        End If
        Me.lvwItems.Focus()
    End Sub
    ''' <summary>
    ''' Lets only the Welnoza user type change an item's verification status through the status
    ''' dialog; a save sets Changed, refetches and reselects the same ID.
    ''' </summary>
    Private Function myEditVerify() As Integer

        Try
            Dim iReply As Integer = 0
            Dim bSaved As Boolean = False
            Dim sItemID = Me.lvwItems.SelectedKey
            Dim oItem = ApiEVerifiedEmailConsole.FindByVerifiedEmailID(mVerifiedEmailList, sItemID)

            If oItem Is Nothing Then
                iReply = -123
                msErrorDescription = "Please select an item to edit."
            End If


            If iReply = 0 Then
                If Not AccLogin4.gCurrentUser.IsUserType_QUAVABEXWelnoza Then
                    iReply = -125   'No Permission
                    msErrorDescription = "You do not have permission to edit the selected item."
                End If
            End If
            If iReply = 0 Then
                Using frm As New frmEMVerifiedEmailStatusApi
                    iReply = frm.SetupForm(oItem)
                    If iReply = 0 Then
                        frm.ShowDialog(Me)
                        bSaved = frm.Saved
                    End If
                End Using
            End If

            If iReply = 0 And bSaved = True Then

                mbChanged = True

                iReply = myLoadItems()
                If iReply = 0 Then
                    iReply = myLoadList(sItemID)
                End If

            End If

            Return iReply

        Catch ex As System.Exception
            msErrorDescription = "Error in myEditVerify: " & ex.ToString
            Return -632
        End Try

    End Function

    ''' <summary>
    ''' Shared prompt shown when new, edit or copy has saved an unverified address.
    ''' </summary>
    Const mcVerifyQuestion As String = "To use this address to send emails, it must be verified by sending a verification email" &
        " to the address. Would you like to send the verification email now?"
End Class
End Namespace
