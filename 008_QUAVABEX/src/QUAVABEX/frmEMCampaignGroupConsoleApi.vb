' Implements a Windows Forms console for browsing campaign groups through an API. It supports
' editing, single selection, active-only selection, multi-selection with checkboxes, and picking a
' deleted group to restore. A caller first runs one Setup method, which sets the mode flags and
' then goes through mySetupForm, myLoadItems and myLoadList. The caller then shows the form and
' reads OK, Changed, SelectedID/SelectedName or the MultiSelect properties afterwards. Toolbar
' handlers each call a my* function that returns 0 on success or a negative code, with the reason
' left in msErrorDescription. After any saving action the cached list is reloaded from the API and
' redrawn, so the list view always reflects mCampaignGroupList.
Namespace QUAVABEX
Public Class frmEMCampaignGroupConsoleApi
    ''' <summary>
    ''' Holds the reason for the last failure; each my* function sets it before returning a non-zero
    ''' code, and the click handlers show it in a message box.
    ''' </summary>
    Private msErrorDescription As String
    ''' <summary>
    ''' Becomes True only when myOK finishes with a valid selection; mySetupForm clears it, and
    ''' closing through tsbClose leaves it False.
    ''' </summary>
    Private mbOK As Boolean
    ''' <summary>
    ''' Set after any successful new, edit, delete, undelete or properties save, so a caller can
    ''' tell whether to refresh its own data.
    ''' </summary>
    Private mbChanged As Boolean
    Private msSelectedID As String
    Private msSelectedName As String
    ''' <summary>
    ''' Number of filled slots in msMultiSelectID and msMultiSelectName; it can be lower than the
    ''' array length when a checked key is not found in the cached list.
    ''' </summary>
    Private miMultiSelectCount As Integer
    Private msMultiSelectID() As String
    Private msMultiSelectName() As String
    ''' <summary>
    ''' Cached API result that every lookup (edit, delete, properties, OK) searches by ID, so it
    ''' must be reloaded with myLoadItems whenever the server data changes.
    ''' </summary>
    Dim mCampaignGroupList As List(Of DorvaZa.ECampaignGroup.ConsoleItem)
    ''' <summary>
    ''' Passed into both load calls in myLoadItems; nothing else in this class assigns it, and
    ''' mySetupForm removes the View All toolbar items when it is False after loading.
    ''' </summary>
    Dim mbCanViewAll As Boolean
    ''' <summary>
    ''' When False, rows whose IsHidden is True are skipped in myLoadList; undelete mode and a
    ''' successful undelete force it to True.
    ''' </summary>
    Dim mbShowHidden As Boolean
    Dim mbSetupForActiveOnly As Boolean
    Dim mbSetupForUndelete As Boolean
    Dim mbSetupForMultiSelect As Boolean
    Dim miMultiSelectMax As Integer
    ''' <summary>
    ''' Chooses between the all-groups load and the access-view load in myLoadItems; toggled only by
    ''' tsbViewAll.
    ''' </summary>
    Dim mbShowAll As Boolean

    'show buttons variables
    Dim mbShowButton_ToolBar As Boolean
    Dim mbShowButton_New As Boolean
    Dim mbShowButton_Edit As Boolean
    Dim mbShowButton_Delete As Boolean
    Dim mbShowButton_Undelete As Boolean
    Dim mbShowButton_Properties As Boolean
    Dim mbShowButton_Inactive As Boolean
    Dim mbShowButton_Refresh As Boolean

    Dim mbShow_OkCancel As Boolean
    Dim mbShowProperties_CanSetRights As Boolean

    Dim miHelpButton As Help_Enum

    ''' <summary>
    ''' Stored and returned by the property but not read anywhere else in this class.
    ''' </summary>
    Private mbIgnoreOptionsEM As Boolean
    Public Property IgnoreOptionsEM As Boolean
        Get
            Return mbIgnoreOptionsEM
        End Get
        Set(value As Boolean)
            mbIgnoreOptionsEM = value
        End Set
    End Property

    ''' <summary>
    ''' Normalizes Nothing to an empty string so callers can test Length or concatenate without a
    ''' null check.
    ''' </summary>
    Public ReadOnly Property ErrorDescription As String
        Get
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

    Public Property SelectMessage As String

    Public ReadOnly Property SelectedID As String
        Get
            If IsNothing(msSelectedID) Then msSelectedID = ""
            Return msSelectedID
        End Get
    End Property

    Public ReadOnly Property SelectedName As String
        Get
            If IsNothing(msSelectedName) Then msSelectedName = ""
            Return msSelectedName
        End Get
    End Property

    ''' <summary>
    ''' Counts every cached item, including hidden ones that myLoadList may not display; myUndelete
    ''' uses it to skip showing an empty undelete browser.
    ''' </summary>
    Public ReadOnly Property ItemCount As Integer
        Get
            If IsNothing(mCampaignGroupList) Then
                Return 0
            Else
                Return mCampaignGroupList.Count
            End If
        End Get
    End Property

    Public ReadOnly Property MultiSelectCount As Integer
        Get
            Return miMultiSelectCount
        End Get
    End Property

    ''' <summary>
    ''' Default indexed property, so a caller can write frm(i); any index outside 0 to
    ''' MultiSelectCount - 1 returns an empty string instead of throwing.
    ''' </summary>
    Default Public ReadOnly Property MultiSelectID(ByVal Index As Integer) As String
        Get
            If Index >= 0 And Index < miMultiSelectCount Then
                Return msMultiSelectID(Index)
            End If
            Return ""
        End Get
    End Property

    Public ReadOnly Property MultiSelectName(ByVal Index As Integer) As String
        Get
            If Index >= 0 And Index < miMultiSelectCount Then
                Return msMultiSelectName(Index)
            End If
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Resets every mode flag and hides all buttons, so a Setup call never inherits the mode of a
    ''' previous Setup on the same instance; each Setup method calls this first and then switches on
    ''' only what it needs.
    ''' </summary>
    Private Sub mySetupInit()
        mbSetupForActiveOnly = False
        mbSetupForUndelete = False
        mbSetupForMultiSelect = False
        Call myInitShowButtons(False)
        mbShowAll = False
        mbShow_OkCancel = False
        mbShowProperties_CanSetRights = False
        miHelpButton = Help_Enum.None
    End Sub

    ''' <summary>
    ''' Sets every toolbar button flag to the same value; SetupForEdit passes True, and mySetupInit
    ''' passes False before the select modes turn on individual buttons.
    ''' </summary>
    Private Sub myInitShowButtons(bDefault As Boolean)
        mbShowButton_ToolBar = bDefault
        mbShowButton_New = bDefault
        mbShowButton_Edit = bDefault
        mbShowButton_Delete = bDefault
        mbShowButton_Undelete = bDefault
        mbShowButton_Properties = bDefault
        mbShowButton_Inactive = bDefault
        mbShowButton_Refresh = bDefault
    End Sub

    ''' <summary>
    ''' Full management mode, with all toolbar buttons and no OK/Cancel strip; the returned code
    ''' comes straight from mySetupForm.
    ''' </summary>
    Public Function SetupForEdit(sDefaultID As String) As Integer
        Call mySetupInit()
        Call myInitShowButtons(True)
        mbShowProperties_CanSetRights = True
        Return mySetupForm(sDefaultID)
    End Function

    Public Function SetupForSelectOnly(sDefaultID As String) As Integer
        Call mySetupInit()
        mbShowButton_ToolBar = True
        mbShowButton_Properties = True
        mbShowButton_Inactive = True
        mbShowButton_Refresh = True
        mbShow_OkCancel = True
        ' Only fills in the prompt when the caller has not already set SelectMessage, so a custom
        ' prompt set before this call is kept.
        If String.IsNullOrWhiteSpace(SelectMessage) Then SelectMessage = "Please select a Campaign Group below."
        Return mySetupForm(sDefaultID)
    End Function

    Public Function SetupForSelectActiveOnly(sDefaultID As String) As Integer
        Call mySetupInit()
        mbSetupForActiveOnly = True
        mbShowButton_ToolBar = True
        mbShowButton_Properties = True
        mbShowButton_Inactive = True
        mbShowButton_Refresh = True
        mbShow_OkCancel = True
        If String.IsNullOrWhiteSpace(SelectMessage) Then SelectMessage = "Please select a Campaign Group below."
        Return mySetupForm(sDefaultID)
    End Function

    ''' <summary>
    ''' The prompt is overwritten unconditionally here, unlike the select modes; the toolbar stays
    ''' hidden so the only action is choosing a row and pressing OK.
    ''' </summary>
    Public Function SetupForUndelete() As Integer
        Call mySetupInit()
        mbSetupForUndelete = True
        mbShowButton_ToolBar = False
        mbShow_OkCancel = True
        ' Loaded with an empty default key, so after the name sort the first row is selected.
        SelectMessage = "Please select the Campaign Group to 'undelete'."
        Return mySetupForm("")
    End Function

    ''' <summary>
    ''' iDefaultCount must not exceed the length of sDefaultIDs, or the loop throws out of this
    ''' method to the caller, since there is no Try here. The first ID becomes the key to select,
    ''' and after a successful setup the list is reloaded with every given ID checked.
    ''' </summary>
    Public Function SetupForMultiSelect(iMultiSelectMax As Integer, iDefaultCount As Integer, sDefaultIDs() As String) As Integer
        ' With iDefaultCount of 3 and IDs A, B, C, the loop leaves sDefaultID as A and
        ' lstCheckedIDs as A, B, C.
        Call mySetupInit()
        'iMultiSelectMax = max number of items
        'iDefaultCount = number of items currently selected
        'sDefaultIDs = array of selected item IDs
        mbSetupForMultiSelect = True
        mbShowButton_ToolBar = True
        mbShowButton_Properties = True
        mbShowButton_Inactive = True
        mbShowButton_Refresh = True
        mbShow_OkCancel = True
        miMultiSelectMax = iMultiSelectMax
        Dim sDefaultID As String = ""
        Dim lstCheckedIDs As New List(Of String)
        If Not sDefaultID Is Nothing Then
            For i As Integer = 0 To iDefaultCount - 1
                If sDefaultID.Length = 0 Then
                    sDefaultID = sDefaultIDs(i)
                End If
                lstCheckedIDs.Add(sDefaultIDs(i))
            Next i
        End If
        ' A maximum of zero or less means no limit; myOK applies the count check only when
        ' miMultiSelectMax is above zero. For example, 3 gives the prompt "Please select up to 3
        ' Campaign Groups."
        If miMultiSelectMax > 0 Then
            SelectMessage = String.Format("Please select up to {0} Campaign Groups.", miMultiSelectMax)
        Else
            SelectMessage = "Please select one or more Campaign Groups."
        End If
        ' mySetupForm loads the list without any checked keys, which is why the checked IDs are
        ' applied in a second load afterwards.
        Dim iReply As Integer = mySetupForm(sDefaultID)
        If iReply = 0 AndAlso lstCheckedIDs.Count > 0 Then iReply = myLoadList(sDefaultID, lstCheckedIDs.ToArray())
        Return iReply
    End Function

    ''' <summary>
    ''' Shared by every Setup method: it clears the previous results, applies the visibility flags
    ''' to the controls and then loads the data. It returns 0 on success, the load code on a load
    ''' failure, or -211 on an exception.
    ''' </summary>
    Private Function mySetupForm(sDefaultID As String) As Integer
        ' The result fields are cleared before any control work, so a failed setup never leaves a
        ' selection or OK state from an earlier use of the form.
        msErrorDescription = ""
        mbChanged = False
        mbOK = False
        msSelectedID = ""
        msSelectedName = ""
        miMultiSelectCount = 0
        msMultiSelectID = Nothing
        msMultiSelectName = Nothing
        mbShowHidden = False
        Try
            Icon = My.Resources.ico101

            ' The OK/Cancel strip is shown only in the select and undelete modes;
            ' lvwItems_DoubleClick also checks this visibility before acting as OK.
            ToolStripSelect.Visible = mbShow_OkCancel
            tslMessage.Text = SelectMessage

            ToolStripEdit.Visible = mbShowButton_ToolBar

            tsbNew.Visible = mbShowButton_New
            tsbCopy.Visible = False
            tsbEdit.Visible = mbShowButton_Edit
            tsbDelete.Visible = mbShowButton_Delete
            tsbUndelete.Visible = mbShowButton_Undelete
            tsbProperties.Visible = mbShowButton_Properties
            tsbShowInactive.Visible = mbShowButton_Inactive
            tsbRefresh.Visible = mbShowButton_Refresh
            ' Each separator follows its button's visibility so hidden buttons do not leave stray
            ' dividers; Copy and its separator are always hidden.
            sepNew.Visible = mbShowButton_New
            sepCopy.Visible = False
            sepEdit.Visible = mbShowButton_Edit
            sepDelete.Visible = mbShowButton_Delete
            sepUndelete.Visible = mbShowButton_Undelete
            sepProperties.Visible = mbShowButton_Properties
            sepShowInactive.Visible = mbShowButton_Inactive

            ' Help is shown only for a value other than None, and mySetupInit resets it to None on
            ' every setup.
            If miHelpButton = Help_Enum.None Then
                sepHelp.Visible = False
                tsbHelp.Visible = False
            Else
                sepHelp.Visible = True
                tsbHelp.Visible = True
            End If

            ' Must be set before the list is loaded, because myLoadList re-checks keys only when
            ' lvwItems.CheckBoxes is True.
            lvwItems.CheckBoxes = mbSetupForMultiSelect


            ' Loads the data; mbCanViewAll is only meaningful after this call, which is why the
            ' View All check comes afterwards.
            Dim iReply As Integer = mySetupFormPart2(sDefaultID)
            If iReply = 0 Then
                ' The items are removed from the strip rather than hidden, so they stay gone for
                ' later reloads on this instance.
                If mbCanViewAll = False Then
                    If ToolStripEdit.Items.Contains(sepViewAll) Then ToolStripEdit.Items.Remove(sepViewAll)
                    If ToolStripEdit.Items.Contains(tsbViewAll) Then ToolStripEdit.Items.Remove(tsbViewAll)
                End If
            End If
            Return iReply

        Catch ex As Exception
            msErrorDescription = "Unable to setup form: " & ex.ToString
            Return -211
        End Try

    End Function
    ''' <summary>
    ''' Fetches items from the API and redraws the list, keeping sDefaultID selected when it is
    ''' present. Refresh, View All and undelete use it to reload without redoing the control setup.
    ''' </summary>
    Private Function mySetupFormPart2(sDefaultID As String) As Integer
        msErrorDescription = ""
        Try
            ' myLoadList runs only if the fetch succeeded, so a failed fetch never redraws the
            ' list from a stale or empty cache.
            Dim iReply As Integer = myLoadItems()
            If iReply = 0 Then iReply = myLoadList(sDefaultID)
            Return iReply
        Catch ex As Exception
            msErrorDescription = "Unable to setup form part 2: " & ex.ToString
            Return -211
        End Try
    End Function

    ''' <summary>
    ''' Replaces mCampaignGroupList from the API. It returns -101 when the call yields Nothing, -211
    ''' on an exception, and otherwise reaches End Function and returns the Integer default of 0.
    ''' </summary>
    Private Function myLoadItems() As Integer
        Try
            ' mbSetupForUndelete is passed as the first argument, so the undelete browser asks for
            ' deleted groups while the other modes ask for current ones.
            If mbShowAll = True Then
                mCampaignGroupList = ApiECampaignGroupConsole.GetCampaignGroupConsoleAllAsList(mbSetupForUndelete, mbCanViewAll, msErrorDescription)
            Else
                mCampaignGroupList = ApiECampaignGroupConsole.GetCampaignGroupConsoleAccessViewAsList(mbSetupForUndelete, mbCanViewAll, msErrorDescription)
            End If
            ' The API call may have written its own reason into msErrorDescription, which is
            ' passed in as an argument.
            If IsNothing(mCampaignGroupList) Then Return -101


        Catch ex As Exception
            msErrorDescription = "Unable load items: " & ex.ToString
            Return -211
        End Try
    End Function

    ''' <summary>
    ''' Redraws lvwItems from the cached list without calling the API. It selects sSelectKey if that
    ''' row is shown, otherwise the first row, and then ticks every key in sCheckedKeys when
    ''' checkboxes are on.
    ''' </summary>
    Private Function myLoadList(Optional sSelectKey As String = "", Optional sCheckedKeys() As String = Nothing) As Integer
        msErrorDescription = ""
        Try
            Dim bHasItems As Boolean = False
            Dim bFoundInList As Boolean = False
            Dim iReply As Integer

            ' iReply starts at the Integer default of 0, so the columns are always rebuilt;
            ' mySetListColumns also clears the old rows.
            If iReply = 0 Then iReply = mySetListColumns()

            If iReply = 0 Then
                If Not mCampaignGroupList Is Nothing Then
                    If mCampaignGroupList.Count > 0 Then
                        Dim sRow(5) As String
                        ' In undelete mode every deleted group has to be listed, whatever the
                        ' user's hidden toggle says.
                        If mbSetupForUndelete Then mbShowHidden = True
                        lvwItems.BeginLoading()
                        For Each QUAVABEXCampaignGroupConsole As DorvaZa.ECampaignGroup.ConsoleItem In mCampaignGroupList
                            ' A row is added when hidden rows are shown or the item is not hidden;
                            ' bFoundInList is set only for rows that are actually added.
                            If mbShowHidden = True OrElse QUAVABEXCampaignGroupConsole.IsHidden = False Then
                                sRow(0) = QUAVABEXCampaignGroupConsole.Name
                                ' Times are stored in UTC and shown in local time, in a year-first
                                ' format so the text columns sort in time order.
                                sRow(1) = QUAVABEXCampaignGroupConsole.EditUTCDate.ToLocalTime.ToString(mSortableDateFormat)
                                sRow(2) = QUAVABEXCampaignGroupConsole.CreateUTCDate.ToLocalTime.ToString(mSortableDateFormat)
                                ' Column 3 means Deleted in undelete mode and Active otherwise,
                                ' matching the headers chosen in mySetListColumns.
                                If mbSetupForUndelete Then
                                    sRow(3) = QUAVABEXCampaignGroupConsole.DeleteUTCDate.ToLocalTime.ToString(mSortableDateFormat)
                                Else
                                    If QUAVABEXCampaignGroupConsole.IsHidden Then
                                        sRow(3) = "No"
                                    Else
                                        sRow(3) = "Yes"
                                    End If
                                End If
                                sRow(4) = QUAVABEXCampaignGroupConsole.OwnerName
                                ' If sSelectKey names a hidden row that is filtered out,
                                ' bFoundInList stays False and the first row is selected instead.
                                If QUAVABEXCampaignGroupConsole.CampaignGroupID = sSelectKey Then bFoundInList = True
                                bHasItems = True
                                ' The row key is the group ID, which is what SelectedKey,
                                ' SelectRow and CheckItem work with later.
                                iReply = lvwItems.AddRow(QUAVABEXCampaignGroupConsole.CampaignGroupID, sRow)
                                If iReply <> 0 Then
                                    msErrorDescription = "Unable to add the item to the list. " & QUAVABEXCampaignGroupConsole.CampaignGroupID
                                    Exit For
                                End If
                            End If
                        Next QUAVABEXCampaignGroupConsole
                        ' EndLoading runs after a failed AddRow as well, because Exit For only
                        ' leaves the loop.
                        lvwItems.EndLoading()
                    End If
                End If
            End If

            If iReply = 0 Then
                If bHasItems = True Then
                    ' Sorting by name before selecting means that, when no key matches,
                    ' SelectRow(0) picks the alphabetically first visible group.
                    lvwItems.SortBy(0, True)
                    If bFoundInList = True Then
                        lvwItems.SelectRow(sSelectKey)
                    Else
                        lvwItems.SelectRow(0)
                    End If
                    ' Checked keys that are not in the visible list are passed to CheckItem as
                    ' they are; this method does not filter them.
                    If lvwItems.CheckBoxes = True Then
                        If Not sCheckedKeys Is Nothing Then
                            For i As Integer = 0 To sCheckedKeys.GetUpperBound(0)
                                lvwItems.CheckItem(sCheckedKeys(i))
                            Next i
                        End If
                    End If
                End If

                ' Actions that need a selected row are disabled when no row was added, for example
                ' when every item is hidden and the hidden toggle is off.
                tsbCopy.Enabled = bHasItems
                tsbEdit.Enabled = bHasItems
                tsbDelete.Enabled = bHasItems
                tsbProperties.Enabled = bHasItems
                ' The caption shows the action the button will take next, so it reads "Hide
                ' Inactive" while hidden rows are displayed.
                tsbShowInactive.Text = IIf(mbShowHidden = True, "Hide Inactive", "Show Inactive").ToString
            End If

            Return iReply
        Catch ex As Exception
            msErrorDescription = "Unable to load the list: " & ex.ToString
            Return -212
        End Try
    End Function

    ''' <summary>
    ''' Builds the header texts and widths for the current mode and resets lvwItems; it returns the
    ''' control's own code or -213 on an exception.
    ''' </summary>
    Private Function mySetListColumns() As Integer
        Try
            Dim sColumns(5) As String
            Dim iColWidth(5) As Integer

            sColumns(0) = "Name"
            sColumns(1) = "Edited"
            sColumns(2) = "Created"
            ' The undelete mode needs a wider fourth column, because it holds a date instead of
            ' Yes or No.
            If mbSetupForUndelete Then
                sColumns(3) = "Deleted"
            Else
                sColumns(3) = "Active"
            End If
            sColumns(4) = "Owner"

            iColWidth(0) = 180
            iColWidth(1) = 130
            iColWidth(2) = 130
            iColWidth(3) = 50
            If mbSetupForUndelete Then
                iColWidth(3) = 130
            Else
                iColWidth(3) = 50
            End If
            iColWidth(4) = 100

            ' Clearing here removes the old rows, so each myLoadList call rebuilds the list from
            ' scratch.
            lvwItems.Clear()
            Return lvwItems.SetColumns(mcColumnCount, sColumns, iColWidth, True)

        Catch ex As Exception
            msErrorDescription = "Unable to set the list columns: " & ex.ToString
            Return -213
        End Try
    End Function

    ''' <summary>
    ''' Shows any failure and returns focus to the list whether or not the action succeeded; the
    ''' other toolbar handlers follow the same pattern.
    ''' </summary>
    Private Sub tsbNew_Click(sender As Object, e As EventArgs) Handles tsbNew.Click
        If Me.myNew() <> 0 Then MAIN1.oaMsgBox(Me, msErrorDescription, "")
        Call lvwItems.Focus()
    End Sub

    ''' <summary>
    ''' Opens the editor in new mode; if the user saved, it reloads from the API and selects the new
    ''' group by the ID the editor reports.
    ''' </summary>
    Private Function myNew() As Integer
        Try
            Dim bSaved As Boolean = False
            Dim sSavedID As String = ""
            Dim iReply As Integer

            ' The Using block disposes the editor, but Saved and SavedCampaignGroupID are read
            ' before that.
            Using frmE As New frmEMCampaignGroupEditApi
                iReply = frmE.SetupForm(True, "")
                If iReply = 0 Then
                    Call frmE.ShowDialog(Me)
                    bSaved = frmE.Saved
                    If bSaved = True Then sSavedID = frmE.SavedCampaignGroupID
                    Call frmE.Close()
                Else
                    msErrorDescription = frmE.ErrorDescription
                End If
            End Using

            ' Nothing is reloaded when the user cancels, which leaves the current list and
            ' selection as they were.
            If iReply = 0 And bSaved = True Then
                mbChanged = True
                iReply = myLoadItems()
                If iReply = 0 Then iReply = myLoadList(sSavedID)
            End If
            Return iReply
        Catch ex As Exception
            msErrorDescription = "Error in myNew: " & ex.ToString
            Return -632
        End Try
    End Function

    ''' <summary>
    ''' Toggles hidden rows and redraws from the cache without an API call, keeping the current
    ''' selection when that row is still visible.
    ''' </summary>
    Private Sub tsbShowInactive_Click(sender As Object, e As EventArgs) Handles tsbShowInactive.Click
        mbShowHidden = Not mbShowHidden
        If myLoadList(lvwItems.SelectedKey) <> 0 Then MAIN1.oaMsgBox(Me, ErrorDescription, "")
        Call lvwItems.Focus()
    End Sub

    Private Sub tsbEdit_Click(sender As Object, e As EventArgs) Handles tsbEdit.Click
        If Me.myEdit() <> 0 Then MAIN1.oaMsgBox(Me, msErrorDescription, "")
        Call lvwItems.Focus()
    End Sub

    ''' <summary>
    ''' Checks that a row is selected and that its CanEdit flag allows editing, then opens the
    ''' editor. After a save it reloads and selects the edited group.
    ''' </summary>
    Private Function myEdit() As Integer
        Try
            Dim iReply As Integer
            Dim bSaved As Boolean = False
            Dim sSelectID As String = lvwItems.SelectedKey
            Dim sEditId As String = ""

            'check if item is selected and can be edited
            Dim QUAVABEX As DorvaZa.ECampaignGroup.ConsoleItem = ApiECampaignGroupConsole.FindByCampaignGroupID(mCampaignGroupList, sSelectID)
            ' Returns -123 for no selection; SelectedKey may be empty or unknown, and both cases
            ' fail the lookup in the cache.
            If QUAVABEX Is Nothing Then
                msErrorDescription = "Please select an item to edit."
                Return -123
            End If
            ' CanEdit comes from the cached item, so the permission check reflects the last load,
            ' not the server's current state.
            If QUAVABEX.CanEdit = False Then
                Me.msErrorDescription = "You do not have permission to edit the selected item."
                Return -125
            End If

            If iReply = 0 Then
                Using frmE As New frmEMCampaignGroupEditApi
                    iReply = frmE.SetupForm(False, sSelectID)
                    If iReply = 0 Then
                        Call frmE.ShowDialog(Me)
                        bSaved = frmE.Saved
                        If bSaved = True Then sEditId = frmE.SavedCampaignGroupID
                        Call frmE.Close()
                    Else
                        msErrorDescription = frmE.ErrorDescription
                    End If
                End Using
            End If

            If iReply = 0 And bSaved = True Then
                mbChanged = True
                iReply = myLoadItems()
                If iReply = 0 Then iReply = myLoadList(sEditId)
            End If
            Return iReply
        Catch ex As Exception
            msErrorDescription = "Error in myEdit: " & ex.ToString
            Return -632
        End Try
    End Function

    Private Sub tsbDelete_Click(sender As Object, e As EventArgs) Handles tsbDelete.Click
        If Me.myDelete() <> 0 Then MAIN1.oaMsgBox(Me, msErrorDescription, "")
        Call lvwItems.Focus()
    End Sub

    ''' <summary>
    ''' Confirms with the user, sends a Delete request and reloads when the server reports the
    ''' delete as saved. It returns -101 for an HTTP failure and -102 when permission is denied.
    ''' </summary>
    Private Function myDelete() As Integer
        Try
            Dim iReply As Integer
            Dim bDeleted As Boolean = False
            Dim quavabex As DorvaZa.ECampaignGroup.ConsoleItem = Nothing
            Dim sSelectID As String = lvwItems.SelectedKey

            If iReply = 0 Then
                quavabex = ApiECampaignGroupConsole.FindByCampaignGroupID(mCampaignGroupList, sSelectID)
                If quavabex Is Nothing Then
                    msErrorDescription = "Please select an item to Delete."
                    Return -123
                End If
            End If

            If iReply = 0 Then
                If quavabex.CanDelete = False Then
                    msErrorDescription = "You do not have permission to Delete the selected item."
                    Return -125
                End If
            End If

            If iReply = 0 Then
                ' Declining the prompt leaves bDeleted False, so the method returns 0 without
                ' reloading.
                If MAIN1.oaMsgBoxYesNo(Me, "Are you sure you want to delete the item below?" & Environment.NewLine & Environment.NewLine & quavabex.Name, "", True, False) = True Then
                    ' The request carries the global API credentials and the local time zone ID
                    ' along with the group to delete.
                    Dim delRequest As New DorvaZa.ECampaignGroup.DeleteRequest With {
                        .aid = ApiCredentials.gApiAid,
                        .sid = ApiCredentials.gApiSid,
                        .tzid = TimeZoneInfo.Local.Id,
                        .CampaignGroupID = sSelectID
                    }
                    Dim delActionResult = New OaApiClient.ECampaignGroup.Delete(ApiHttpClient.gApiHttpClient)
                    ' A non-zero DoAction result means the HTTP call failed; the message comes
                    ' from HttpError instead of the result object.
                    If delActionResult.DoAction(delRequest) <> 0 Then
                        msErrorDescription = delActionResult.HttpError.Message
                        Return -101
                    Else
                        ' PermissionDenied is checked first; IsSaved then tells whether the server
                        ' actually performed the delete.
                        Dim delResult As DorvaZa.ECampaignGroup.DeleteResult = delActionResult.ResultObject
                        If delResult.PermissionDenied = True Then
                            msErrorDescription = "Permission denied"
                            Return -102
                        Else
                            bDeleted = delResult.IsSaved
                        End If
                    End If
                End If
            End If

            If iReply = 0 Then
                If bDeleted = True Then
                    mbChanged = True
                    iReply = myLoadItems()
                    ' No select key is passed, because the deleted row is gone; the first row by
                    ' name is selected instead.
                    If iReply = 0 Then iReply = myLoadList()
                End If
            End If
            Return iReply
        Catch ex As Exception
            msErrorDescription = "Error in myDelete: " & ex.ToString
            Return -634
        End Try
    End Function

    Private Sub tsbProperties_Click(sender As Object, e As EventArgs) Handles tsbProperties.Click
        If myProperties() <> 0 Then MAIN1.oaMsgBox(Me, msErrorDescription, "")
        Call Me.lvwItems.Focus()
    End Sub

    ''' <summary>
    ''' Opens the properties dialog for the selected group and, if it was saved, reloads and keeps
    ''' the same group selected, since properties can change its hidden state.
    ''' </summary>
    Private Function myProperties() As Integer
        Try
            Dim iReply As Integer
            Dim bSaved As Boolean = False
            Dim sSelectID As String = lvwItems.SelectedKey
            'check if item is selected
            Dim QUAVABEX As DorvaZa.ECampaignGroup.ConsoleItem = ApiECampaignGroupConsole.FindByCampaignGroupID(mCampaignGroupList, sSelectID)

            If QUAVABEX Is Nothing Then
                msErrorDescription = "Please select an item."
                Return -123
            End If

            If iReply = 0 Then
                Using frmProp As New frmEmCampaignGroupPropertiesApi
                    iReply = frmProp.SetupForm(QUAVABEX.CampaignGroupID)
                    If iReply <> 0 Then
                        msErrorDescription = frmProp.ErrorDescription
                    Else
                        Call frmProp.ShowDialog(Me)
                        bSaved = frmProp.IsSaved
                        Call frmProp.Close()
                    End If
                End Using
            End If

            If iReply = 0 Then
                If bSaved = True Then
                    mbChanged = True
                    ' The wait cursor stays on only during the reload; the Finally block restores
                    ' the default cursor on every exit path, early returns included.
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    iReply = myLoadItems()
                    If iReply = 0 Then iReply = myLoadList(sSelectID)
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
    ''' The form closes only when myOK succeeds; otherwise it stays open with the error shown, so
    ''' the user can correct the selection.
    ''' </summary>
    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        If myOK() <> 0 Then
            MAIN1.oaMsgBox(Me, msErrorDescription, "")
            Call lvwItems.Focus()
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Double-click acts as OK only in modes that show the OK strip; in edit mode it does nothing.
    ''' </summary>
    Private Sub lvwItems_DoubleClick(sender As Object, e As EventArgs) Handles lvwItems.DoubleClick
        If tsbOK.Visible = True AndAlso ToolStripSelect.Visible = True Then
            If myOK() <> 0 Then
                MAIN1.oaMsgBox(Me, msErrorDescription, "")
                Call lvwItems.Focus()
            Else
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validates the choice and copies it into the result fields; mbOK is set only when the whole
    ''' check passes. It returns -144 or -145 for checkbox problems, -155 for nothing chosen, -123
    ''' for no selection and -124 for an inactive choice in active-only mode.
    ''' </summary>
    Private Function myOK() As Integer
        Try
            Dim iReply As Integer
            miMultiSelectCount = 0
            msSelectedID = ""
            msSelectedName = ""
            ' Multi-select mode reads the checked rows instead of the highlighted row.
            If mbSetupForMultiSelect = True Then
                Dim iItemCount As Integer = 0
                Dim sItemIDs() As String = Nothing
                ' CheckedKeys fills iItemCount and sItemIDs through its arguments; a non-zero
                ' result means they cannot be used.
                iReply = lvwItems.CheckedKeys(iItemCount, sItemIDs)
                If iReply <> 0 Then
                    msErrorDescription = "Unable to get the checked keys."
                    Return -144
                Else
                    ' For example, with a maximum of 3 and four rows checked, this returns -145
                    ' and the form stays open.
                    If miMultiSelectMax > 0 And iItemCount > miMultiSelectMax Then
                        msErrorDescription = String.Format("You are limited to {0} selections.", miMultiSelectMax)
                        Return -145
                    ElseIf iItemCount > 0 Then
                        ' The arrays are sized for every checked key, but only keys found in the
                        ' cache fill slots, so miMultiSelectCount can end below iItemCount.
                        ReDim msMultiSelectID(0 To iItemCount - 1)
                        ReDim msMultiSelectName(0 To iItemCount - 1)
                        For i As Integer = 0 To iItemCount - 1
                            Dim QUAVABEXCampaignGroupConsole As DorvaZa.ECampaignGroup.ConsoleItem = ApiECampaignGroupConsole.FindByCampaignGroupID(mCampaignGroupList, sItemIDs(i))
                            If Not QUAVABEXCampaignGroupConsole Is Nothing Then
                                msMultiSelectID(miMultiSelectCount) = QUAVABEXCampaignGroupConsole.CampaignGroupID
                                msMultiSelectName(miMultiSelectCount) = QUAVABEXCampaignGroupConsole.Name
                                miMultiSelectCount += 1
                            End If
                        Next i
                    ElseIf iItemCount = 0 And lvwItems.Items.Count = 1 AndAlso Not String.IsNullOrEmpty(lvwItems.SelectedKey) Then 'If the count is that 0 and there is only one row and that row has a data... then just use that 1 as auto select since the user only has a choice of 1
                        ' With nothing checked, a list of exactly one row and that row selected,
                        ' the single row is taken as the choice.
                        iItemCount = 1
                        Dim sItemID As String = lvwItems.SelectedKey
                        ReDim msMultiSelectID(0 To iItemCount - 1)
                        ReDim msMultiSelectName(0 To iItemCount - 1)
                        Dim QUAVABEXCampaignGroupConsole As DorvaZa.ECampaignGroup.ConsoleItem = ApiECampaignGroupConsole.FindByCampaignGroupID(mCampaignGroupList, sItemID)
                        If Not QUAVABEXCampaignGroupConsole Is Nothing Then
                            msMultiSelectID(miMultiSelectCount) = QUAVABEXCampaignGroupConsole.CampaignGroupID
                            msMultiSelectName(miMultiSelectCount) = QUAVABEXCampaignGroupConsole.Name
                            miMultiSelectCount += 1
                        End If
                    End If
                End If
                ' This also covers keys that were checked but not found in the cache, so OK never
                ' succeeds with an empty multi-selection.
                If miMultiSelectCount = 0 Then
                    msErrorDescription = "You have no items checked."
                    Return -155
                End If
            Else
                'single select
                Dim sSelectID As String = lvwItems.SelectedKey
                If iReply = 0 Then
                    ' In single mode the highlighted row is looked up in the cache to get its
                    ' current ID and name.
                    Dim QUAVABEXCampaignGroupConsole As DorvaZa.ECampaignGroup.ConsoleItem = ApiECampaignGroupConsole.FindByCampaignGroupID(mCampaignGroupList, sSelectID)
                    If Not QUAVABEXCampaignGroupConsole Is Nothing Then
                        Dim sID As String = QUAVABEXCampaignGroupConsole.CampaignGroupID
                        Dim sName As String = QUAVABEXCampaignGroupConsole.Name
                        ' Active-only mode rejects hidden groups; other modes accept them,
                        ' including the undelete browser where every row is deleted.
                        If mbSetupForActiveOnly = True AndAlso QUAVABEXCampaignGroupConsole.IsHidden = True Then
                            msErrorDescription = "The item you selected is 'inactive'. " &
                                "Please select an active item or select the 'Properties' button to change the selected one to 'active'."
                            Return -124
                        Else
                            msSelectedID = sID
                            msSelectedName = sName
                        End If
                    Else
                        msErrorDescription = "Please make a selection."
                        Return -123
                    End If
                End If
            End If

            ' iReply stays 0 on every path that reaches here, so mbOK marks a completed selection.
            If iReply = 0 Then mbOK = True
            Return iReply
        Catch ex As Exception
            msErrorDescription = "Error in myOK: " & ex.ToString
            Return -634
        End Try
    End Function

    ''' <summary>
    ''' Clears the selection so a caller reading SelectedID after a cancel gets an empty string;
    ''' mbOK is left as it is.
    ''' </summary>
    Private Sub tsbClose_Click(sender As Object, e As EventArgs) Handles tsbClose.Click
        msSelectedID = ""
        msSelectedName = ""
        Me.Close()
    End Sub

    Private Sub tsbUndelete_Click(sender As Object, e As EventArgs) Handles tsbUndelete.Click
        If myUndelete() <> 0 Then MAIN1.oaMsgBox(Me, msErrorDescription, "")
        Call lvwItems.Focus()
    End Sub

    ''' <summary>
    ''' Opens a second instance of this form in undelete mode to choose a deleted group, then sends
    ''' an Undelete request for it. On success it reloads with hidden rows shown and selects the
    ''' restored group.
    ''' </summary>
    Private Function myUndelete() As Integer
        Try
            Dim iReply As Integer
            Dim bUndeleted As Boolean
            msErrorDescription = ""

            Dim sSelectID As String = ""
            ' The nested browser uses its own fields, so its setup and results do not disturb this
            ' form's list or flags.
            Using frmBrowse As New frmEMCampaignGroupConsoleApi
                With frmBrowse
                    iReply = .SetupForUndelete()
                    If iReply = 0 Then
                        ' Returns -144 without showing the browser when no deleted items came
                        ' back.
                        If .ItemCount > 0 Then
                            Call .ShowDialog(Me)
                            bUndeleted = .Changed
                            sSelectID = .SelectedID
                        Else
                            msErrorDescription = "There are no deleted items to 'undelete'."
                            Return -144
                        End If
                    Else
                        msErrorDescription = .ErrorDescription
                    End If
                End With
            End Using

            ' An empty SelectedID means the user closed the browser without confirming, so no
            ' request is sent.
            If iReply = 0 Then
                If sSelectID.Length > 0 Then
                    Dim undelRequest As New DorvaZa.ECampaignGroup.UndeleteRequest With {
                        .aid = ApiCredentials.gApiAid,
                        .sid = ApiCredentials.gApiSid,
                        .tzid = TimeZoneInfo.Local.Id,
                        .CampaignGroupID = sSelectID
                    }
                    Dim undelActionResult = New OaApiClient.ECampaignGroup.Undelete(ApiHttpClient.gApiHttpClient)
                    If undelActionResult.DoAction(undelRequest) <> 0 Then
                        msErrorDescription = undelActionResult.HttpError.Message
                        Return -101
                    Else
                        Dim undelResult As DorvaZa.ECampaignGroup.UndeleteResult = undelActionResult.ResultObject
                        If undelResult.PermissionDenied = True Then
                            msErrorDescription = "Permission denied"
                            Return -102
                        Else
                            bUndeleted = True
                        End If
                    End If
                End If
            End If

            ' An undelete skips the rebuild of controls and only reloads data through
            ' mySetupFormPart2.
            If iReply = 0 Then
                If bUndeleted = True Then
                    mbChanged = True
                    ' A restored group may be hidden, so hidden rows are switched on to make sure
                    ' the newly restored row can be seen and selected.
                    mbShowHidden = True
                    iReply = mySetupFormPart2(sSelectID)
                End If
            End If
            Return iReply
        Catch ex As Exception
            msErrorDescription = "Error in myOK: " & ex.ToString
            Return -634
        End Try
    End Function

    Private Sub tsbRefresh_Click(sender As Object, e As EventArgs) Handles tsbRefresh.Click
        If myRefresh() <> 0 Then MAIN1.oaMsgBox(Me, msErrorDescription, "")
        Call lvwItems.Focus()
    End Sub

    ''' <summary>
    ''' Reloads from the API and redraws, keeping the current row selected if it still exists; the
    ''' toolbar setup is not redone.
    ''' </summary>
    Private Function myRefresh() As Integer
        Try
            Return mySetupFormPart2(lvwItems.SelectedKey)
        Catch ex As Exception
            msErrorDescription = "Error in myRefresh: " & ex.ToString
            Return -632
        End Try
    End Function

    Private Sub tsbHelp_Click(sender As Object, e As EventArgs) Handles tsbHelp.Click
        If Me.myHelp() <> 0 Then MAIN1.oaMsgBox(Me, msErrorDescription, "")
        Call lvwItems.Focus()
    End Sub

    ''' <summary>
    ''' None hides the help button and its separator in mySetupForm.
    ''' </summary>
    Private Enum Help_Enum
        None
        SendEmails
    End Enum

    ''' <summary>
    ''' Falls through to return the Integer default of 0 on success, or -632 on an exception.
    ''' </summary>
    Private Function myHelp() As Integer
        Try
            Dim sTopics() As String = Nothing
            Dim sTitles() As String = Nothing
            Dim sHelpFileName As String = ""

            ' sTopics is assigned Nothing just above, so the shell-open branch runs.
            If sTopics Is Nothing Then
                Dim clsE As New clsShellExec3
                clsE.ShellExecuteOpen2("https://support.example", "", "")
            Else
                Using frmHN As New frmHelpNet
                    With frmHN
                        Dim iReply As Integer = .SetupForm(sHelpFileName, sTitles, sTopics)
                        If iReply <> 0 Then
                            MAIN1.oaMsgBox(Me, .ErrorDescription, "")
                        Else
                            Call .ShowDialog(Me)
                        End If
                        Call .Close()
                    End With
                End Using
            End If

        Catch ex As Exception
            msErrorDescription = "Error in myHelp: " & ex.ToString
            Return -632
        End Try
    End Function

    ''' <summary>
    ''' Resizes and moves the window on load to fit the working area. Any exception is swallowed,
    ''' leaving the size and position from the designer.
    ''' </summary>
    Private Sub frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim szScreen As Size 'size of the current screen
            szScreen = My.Computer.Screen.WorkingArea.Size
            Dim szWindow As Size = Me.Size 'size of the current window
            Dim pntLocation As Point = Me.Location 'location of current window

            ' The window is resized only when it already fits inside the working area in both
            ' dimensions.
            If szScreen.Width >= szWindow.Width Then
                If szScreen.Height >= szWindow.Height Then
                    'If the screen is larger than the window then proceed (we never make a screen smaller... only the window)

                    szWindow = My.Computer.Screen.WorkingArea.Size

                    If szScreen.Width > 800 Then
                        'if the width of the screen is larger than 800 then the window's width should be as large as 800
                        pntLocation.X = pntLocation.X - CInt((800 - Me.Size.Width) / 2)
                        ' Width is capped at 800, and X shifts left by half the growth to keep the
                        ' window centred where it was; for example, a 600-wide window at X 300
                        ' becomes 800 wide at X 200.
                        szWindow.Width = 800
                    ElseIf szScreen.Width < MinimumSize.Width Then
                        'if the width of the screen is less then min width then set the window's min width
                        pntLocation.X = 0
                        szWindow.Width = MinimumSize.Width
                    Else
                        'else size the window's width to match the screen's width
                        pntLocation.X = 0
                        szWindow.Width = szScreen.Width
                    End If

                    ' Same rule for height; for example, a 500-high window at Y 200 becomes 800
                    ' high at Y 50.
                    If szScreen.Height > 800 Then
                        'if the height of the screen is larger than 800 then the window's height should be as large as 800
                        pntLocation.Y = pntLocation.Y - CInt((800 - Me.Size.Height) / 2)
                        szWindow.Height = 800
                    ElseIf szScreen.Height < MinimumSize.Height Then
                        'if the height of the screen is less then min height then set the window's min height
                        pntLocation.Y = 0
                        szWindow.Height = MinimumSize.Height
                    Else
                        'else size the window's height to match the screen's height
                        pntLocation.Y = 0
                        szWindow.Height = szScreen.Height
                    End If

                    ' Size is applied before Location, and both are computed from the window's
                    ' size before any change.
                    Me.Size = szWindow
                    Me.Location = pntLocation

                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Toggles between all groups and the user's access view, then reloads from the API. Any
    ''' message is shown in Finally, so this handler has no my* function.
    ''' </summary>
    Private Sub tsbViewAll_Click(sender As Object, e As EventArgs) Handles tsbViewAll.Click
        Dim iReply As Integer
        Try
            msErrorDescription = ""

            Dim sSelectID As String = lvwItems.SelectedKey
            ' The current selection is kept only if it belongs to the cached list; otherwise the
            ' reload selects the first row.
            If Not ApiECampaignGroupConsole.IsCampaignGroupIDFound(mCampaignGroupList, sSelectID) Then sSelectID = ""

            ' This repeats the permission check, because the button is removed from the strip only
            ' after setup.
            If mbCanViewAll = False Then
                iReply = -101
                msErrorDescription = "You do not have permission for this feature."
            End If

            If iReply = 0 Then
                mbShowAll = Not mbShowAll
                Dim sNewText As String = Nothing
                If mbShowAll = True Then
                    sNewText = "Hide All"
                Else
                    sNewText = "Show All"
                End If
                tsbViewAll.Text = sNewText

                ' Switching the view changes which API call myLoadItems makes, so a full fetch is
                ' needed instead of a redraw from the cache.
                iReply = mySetupFormPart2(sSelectID)
            End If
        Catch ex As Exception
            iReply = -1023
            msErrorDescription = ex.ToString
        Finally
            ' Finally shows the message on success too, if a load left text in msErrorDescription.
            If String.IsNullOrWhiteSpace(msErrorDescription) = False Then _
            MAIN1.oaMsgBox(Me, msErrorDescription, "")
        End Try
    End Sub

    ''' <summary>
    ''' Zero-padded and year first in a 24-hour format, so sorting the text columns gives time
    ''' order.
    ''' </summary>
    Const mSortableDateFormat As String = "yyyy-MM-dd HH:mm"
    ''' <summary>
    ''' Matches the five header entries filled in mySetListColumns, indexes 0 to 4.
    ''' </summary>
    Const mcColumnCount As Integer = 5
End Class
End Namespace
