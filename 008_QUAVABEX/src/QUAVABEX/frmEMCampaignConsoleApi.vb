' Runs a campaign console dialog that lists email-marketing campaigns fetched through
' ApiECampaignConsole, and works as an editor, a single or multi selector, or an undelete picker.
' A caller first invokes one of the SetupFor functions. Each resets the flags with mySetupInit,
' turns on the buttons for its mode and calls mySetupForm; the dialog should be shown only after
' that returns 0. After the dialog closes, the caller reads OK, SelectedID, SelectedName, the
' multi-select properties, Changed and ErrorDescription. Loading goes through mySetupFormPart2,
' which fetches campaigns with myLoadItems, reads settings with myGetOptionsEM and fills the list
' with myLoadList. Toolbar actions open child dialogs or send delete and undelete requests and
' then repeat that load; each worker returns 0 on success or a negative code with
' msErrorDescription filled, which the click handlers display.
Namespace QUAVABEX
Public Class frmEMCampaignConsoleApi

    ''' <summary>
    ''' When True, myGetOptionsEM uses the default email-marketing settings with auto-inactive
    ''' filtering turned off, instead of the saved settings. It must be set before the SetupFor
    ''' call, because the settings are read during setup.
    ''' </summary>
    Public Property IgnoreOptionsEM As Boolean

    'Error Description
    Private msErrorDescription As String
    ''' <summary>
    ''' Never returns Nothing: a null backing field is replaced with an empty string on read. Holds
    ''' the text of the last failure from any worker; mySetupForm, mySetupFormPart2 and myLoadList
    ''' clear it when they start.
    ''' </summary>
    Public ReadOnly Property ErrorDescription As String
        Get
            If msErrorDescription Is Nothing Then msErrorDescription = ""
            Return msErrorDescription
        End Get
    End Property

    'changed flag
    Private mbChanged As Boolean
    ''' <summary>
    ''' True once an action in this dialog saved, deleted or restored a campaign and reloaded the
    ''' list, so the caller knows its own copies may be stale; mySetupForm resets it to False.
    ''' </summary>
    Public ReadOnly Property Changed As Boolean
        Get
            Return mbChanged
        End Get
    End Property

    'Selected flag
    Private mbOK As Boolean
    ''' <summary>
    ''' Set only by myOK when it succeeds, so it stays False when the dialog is closed with Close or
    ''' the window button.
    ''' </summary>
    Public ReadOnly Property OK As Boolean
        Get
            Return mbOK
        End Get
    End Property

    'Select Message
    Public Property SelectMessage As String

    'Selected ID / Name
    Private msSelectedID As String
    ''' <summary>
    ''' Filled by myOK in single-select mode and cleared by tsbClose, so an empty value after the
    ''' dialog means nothing was chosen; myUndelete relies on this when it reads its child undelete
    ''' dialog.
    ''' </summary>
    Public ReadOnly Property SelectedID As String
        Get
            If msSelectedID Is Nothing Then msSelectedID = ""
            Return msSelectedID
        End Get
    End Property
    Private msSelectedName As String
    Public ReadOnly Property SelectedName As String
        Get
            If msSelectedName Is Nothing Then msSelectedName = ""
            Return msSelectedName
        End Get
    End Property

    ''' <summary>
    ''' Counts the campaigns returned by the last load, not the rows shown, so hidden or
    ''' age-filtered campaigns are included; returns 0 before any load.
    ''' </summary>
    Public ReadOnly Property ItemCount As Integer
        Get
            If mCampaignList Is Nothing Then
                Return 0
            Else
                Return mCampaignList.Count
            End If
        End Get
    End Property

    'Multi select items.
    Private miMultiSelectCount As Integer
    ''' <summary>
    ''' Number of valid entries in the multi-select arrays. It can be lower than the number of
    ''' checked rows, because myOK skips keys not found in the loaded list.
    ''' </summary>
    Public ReadOnly Property MultiSelectCount As Integer
        Get
            Return miMultiSelectCount
        End Get
    End Property
    Private msMultiSelectID() As String
    ''' <summary>
    ''' Default property, so callers can write form(i). An index outside 0 to MultiSelectCount - 1
    ''' returns an empty string instead of throwing, which also covers the arrays being Nothing
    ''' right after setup.
    ''' </summary>
    Default Public ReadOnly Property MultiSelectID(Index As Integer) As String
        Get
            If (Index >= 0 And Index < miMultiSelectCount) Then
                Return msMultiSelectID(Index)
            End If
            Return ""
        End Get
    End Property
    Private msMultiSelectName() As String
    ''' <summary>
    ''' Same bounds rule as MultiSelectID; entry i pairs with MultiSelectID(i).
    ''' </summary>
    Public ReadOnly Property MultiSelectName(Index As Integer) As String
        Get
            If (Index >= 0 And Index < miMultiSelectCount) Then
                Return msMultiSelectName(Index)
            End If
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Campaigns from the last server load. myLoadList, myOK and the toolbar actions look items up
    ''' here by the key of the selected or checked row, so the list rows and this collection must
    ''' come from the same load.
    ''' </summary>
    Private mCampaignList As List(Of DorvaZa.ECampaign.ConsoleItem)

    'Can view all
    Private mbCanViewAll As Boolean

    'Show hidden
    Private mbShowHidden As Boolean

    'Options
    Private mOptionsEM As DorvaZa.Options.EmailMarketingSettingsEx

    'Setup form properties.
    Private mbSetupForActiveOnly As Boolean
    Private mbSetupForUndelete As Boolean
    Private mbSetupForMultiSelect As Boolean
    ''' <summary>
    ''' Upper limit on checked campaigns in multi-select mode; zero or less means no limit, both in
    ''' the prompt text and in myOK.
    ''' </summary>
    Private miMultiSelectMax As Integer
    ''' <summary>
    ''' When True, myLoadItems fetches through the all-campaigns call and myLoadList skips the
    ''' auto-inactive age filter. Toggled by the view-all button.
    ''' </summary>
    Private mbShowAll As Boolean

    'Show Buttons
    Private mbShowButton_ToolBar As Boolean
    Private mbShowButton_New As Boolean
    Private mbShowButton_NewCopy As Boolean
    Private mbShowButton_Edit As Boolean
    Private mbShowButton_Delete As Boolean
    Private mbShowButton_Undelete As Boolean
    Private mbShowButton_Properties As Boolean
    Private mbShowButton_Inactive As Boolean
    Private mbShowButton_Refresh As Boolean
    Private mbShowButton_Group As Boolean
    ''' <summary>
    ''' Controls the select toolbar with OK, Close and the prompt; double-click selection also
    ''' depends on it being visible.
    ''' </summary>
    Private mbShow_OkCancel As Boolean

    'Show Properties Can Set Rights Button
    Private mbShowProperties_CanSetRights As Boolean

    Private Enum Help_Enum
        None = 0
        SendEmails = 1
    End Enum
    ''' <summary>
    ''' Chooses the content of the help button: only SendEmails has built-in text in myHelp, and
    ''' None hides the button in mySetupForm.
    ''' </summary>
    Private miHelpButton As Help_Enum

    Private Enum LoadItemsBy_Enum
        AccessView = 0
        AccessSend = 1
    End Enum
    ''' <summary>
    ''' Chooses between the send-access and view-access load calls when mbShowAll is False; it
    ''' defaults to AccessView.
    ''' </summary>
    Private miLoadItemsBy As LoadItemsBy_Enum

    ''' <summary>
    ''' Resets the mode flags and hides all buttons, so settings from an earlier SetupFor call on
    ''' the same instance do not carry over. Each SetupFor function calls it first and then turns on
    ''' only what its mode needs. The multi-select limit is not reset here; SetupForMultiSelect sets
    ''' it.
    ''' </summary>
    Private Sub mySetupInit()
        mbSetupForActiveOnly = False
        mbSetupForUndelete = False
        mbSetupForMultiSelect = False
        myInitShowButtons(False)
        mbShowAll = False
        mbShow_OkCancel = False
        mbShowProperties_CanSetRights = False
        miHelpButton = Help_Enum.None
    End Sub

    ''' <summary>
    ''' Sets all ten button flags, the toolbar and group flags included, to the same value; the edit
    ''' and send setups pass True to show everything.
    ''' </summary>
    Private Sub myInitShowButtons(bDefault As Boolean)
        mbShowButton_ToolBar = bDefault
        mbShowButton_New = bDefault
        mbShowButton_NewCopy = bDefault
        mbShowButton_Edit = bDefault
        mbShowButton_Delete = bDefault
        mbShowButton_Undelete = bDefault
        mbShowButton_Properties = bDefault
        mbShowButton_Inactive = bDefault
        mbShowButton_Refresh = bDefault
        mbShowButton_Group = bDefault
    End Sub

#Region "Setup Form"

    ''' <summary>
    ''' Full editor mode: every button, including the rights option passed to properties, but no
    ''' select toolbar, so the dialog is used for managing rather than picking. Returns
    ''' mySetupForm's code.
    ''' </summary>
    Public Function SetupForEdit(sDefaultID As String) As Integer
        mySetupInit()
        myInitShowButtons(True)
        mbShowProperties_CanSetRights = True
        Return mySetupForm(sDefaultID)
    End Function

    ''' <summary>
    ''' Picker mode without editing: only properties, show-inactive and refresh on the toolbar, plus
    ''' the select toolbar.
    ''' </summary>
    Public Function SetupForSelectOnly(sDefaultID As String) As Integer
        mySetupInit()

        mbShowButton_ToolBar = True
        mbShowButton_Properties = True
        mbShowButton_Inactive = True
        mbShowButton_Refresh = True

        mbShow_OkCancel = True
        If String.IsNullOrWhiteSpace(SelectMessage) Then SelectMessage = "Please select a campaign below."
        Return mySetupForm(sDefaultID)
    End Function

    ''' <summary>
    ''' Picker used when sending emails. All edit buttons stay available so a campaign can be
    ''' created on the spot, and the help button shows the campaign explanation built in myHelp.
    ''' </summary>
    Public Function SetupForSelect_SendEmails(sDefaultID As String) As Integer
        mySetupInit()
        myInitShowButtons(True)
        mbShow_OkCancel = True
        miHelpButton = Help_Enum.SendEmails
        If String.IsNullOrWhiteSpace(SelectMessage) Then SelectMessage = "Please select a campaign below."
        Return mySetupForm(sDefaultID)
    End Function

    ''' <summary>
    ''' Same buttons as SetupForSelectOnly, but myOK refuses a campaign flagged hidden and tells the
    ''' user how to make it active.
    ''' </summary>
    Public Function SetupForSelectActiveOnly(sDefaultID As String) As Integer
        mySetupInit()

        mbSetupForActiveOnly = True
        mbShowButton_ToolBar = True
        mbShowButton_Properties = True
        mbShowButton_Inactive = True
        mbShowButton_Refresh = True

        mbShow_OkCancel = True
        If String.IsNullOrWhiteSpace(SelectMessage) Then SelectMessage = "Please select a campaign below."
        Return mySetupForm(sDefaultID)
    End Function

    ''' <summary>
    ''' Lists deleted campaigns with no edit toolbar and no default selection. myLoadItems passes
    ''' the undelete flag to the server call, and myLoadList shows hidden items and a Deleted date
    ''' column. myUndelete opens a second instance in this mode.
    ''' </summary>
    Public Function SetupForUndelete() As Integer
        mySetupInit()
        mbSetupForUndelete = True
        mbShowButton_ToolBar = False
        mbShow_OkCancel = True
        SelectMessage = "Please select the campaign to 'undelete'."
        Return mySetupForm("")
    End Function

    ''' <summary>
    ''' The default IDs are joined with semicolons into one string so they pass through mySetupForm
    ''' unchanged, then are split again in mySetupFormPart2. For example, IDs A and B with a count
    ''' of 2 become "A;B"; A is then selected and both are checked. Only the first iDefaultCount
    ''' entries are read, and a null array gives no defaults.
    ''' </summary>
    Public Function SetupForMultiSelect(iMultiSelectMax As Integer, iDefaultCount As Integer, sDefaultIDs() As String) As Integer
        mySetupInit()
        mbSetupForMultiSelect = True
        mbShowButton_ToolBar = True
        mbShowButton_Properties = True
        mbShowButton_Inactive = True
        mbShowButton_Refresh = True
        mbShow_OkCancel = True

        miMultiSelectMax = iMultiSelectMax

        Dim sDefaultID As String = ""
        If sDefaultIDs IsNot Nothing Then
            For i As Integer = 0 To iDefaultCount - 1
                If sDefaultID.Length = 0 Then
                    sDefaultID = sDefaultIDs(i)
                Else
                    sDefaultID += ";" & sDefaultIDs(i)
                End If
            Next
        End If

        ' With a limit of 3 the prompt reads "Please select up to 3 campaigns."; a limit of 0 or
        ' less shows the open-ended prompt.
        If miMultiSelectMax > 0 Then
            SelectMessage = String.Format("Please select up to {0} campaigns.", miMultiSelectMax)
        Else
            SelectMessage = "Please select one or more campaigns."
        End If

        Return mySetupForm(sDefaultID)
    End Function

    ''' <summary>
    ''' Clears all result state from any earlier run, applies the flags to the toolbars, then loads
    ''' data. Returns the code of mySetupFormPart2, or -211 if setting up the controls throws.
    ''' </summary>
    Private Function mySetupForm(sDefaultID As String) As Integer


        msErrorDescription = ""
        mbChanged = False
        mbOK = False
        msSelectedID = ""
        msSelectedName = ""
        miMultiSelectCount = 0
        msMultiSelectID = Nothing
        msMultiSelectName = Nothing

        ' Reset only here and not in mySetupFormPart2, so refresh and view-all keep the user's
        ' show-inactive choice.
        mbShowHidden = False

        Try
            Icon = My.Resources.Resources.ico101

            'Setup Select Buttons
            ToolStripSelect.Visible = mbShow_OkCancel
            tslMessage.Text = SelectMessage

            'Setup Edit Buttons
            ToolStripEdit.Visible = mbShowButton_ToolBar
            tsbNew.Visible = mbShowButton_New
            tsbCopy.Visible = mbShowButton_NewCopy
            tsbEdit.Visible = mbShowButton_Edit
            tsbDelete.Visible = mbShowButton_Delete
            tsbUndelete.Visible = mbShowButton_Undelete
            tsbProperties.Visible = mbShowButton_Properties
            tsbShowInactive.Visible = mbShowButton_Inactive
            tsbRefresh.Visible = mbShowButton_Refresh
            sepNew.Visible = mbShowButton_New
            sepCopy.Visible = mbShowButton_NewCopy
            sepEdit.Visible = mbShowButton_Edit
            sepDelete.Visible = mbShowButton_Delete
            sepUndelete.Visible = mbShowButton_Undelete
            sepProperties.Visible = mbShowButton_Properties
            sepShowInactive.Visible = mbShowButton_Inactive

            If miHelpButton = Help_Enum.None Then
                sepHelp.Visible = False
                tsbHelp.Visible = False
            Else
                sepHelp.Visible = True
                tsbHelp.Visible = True
            End If

            tsbGroup.Visible = mbShowButton_Group
            sepGroup.Visible = mbShowButton_Group

            ' Checkboxes appear only in multi-select mode; myOK reads checked rows there and the
            ' selected row otherwise.
            lvwItems.CheckBoxes = mbSetupForMultiSelect

            'MIQ-1005 QUAVABEX customers should not have outbox
            If Not AccLogin4.gCurrentUser.IsUserType_QUAVABEX Then
                ' For users who are not of the QUAVABEX type, the outbox button and its separator
                ' are removed from the toolbar rather than hidden. The Contains checks make a
                ' repeated setup on the same instance harmless; myOutboxConsole checks the user
                ' type again.
                If ToolStripEdit.Items.Contains(sepOutbox) Then
                    ToolStripEdit.Items.Remove(sepOutbox)
                End If
                If ToolStripEdit.Items.Contains(tsbOutbox) Then
                    ToolStripEdit.Items.Remove(tsbOutbox)
                End If
            End If


            ' The view-all check must follow this call, because mbCanViewAll is only handed to
            ' other code inside myLoadItems, which runs here. The button is removed only when
            ' loading succeeded.
            Dim iRet As Integer = mySetupFormPart2(sDefaultID)
            If iRet = 0 Then
                If mbCanViewAll = False Then
                    If ToolStripEdit.Items.Contains(sepViewAll) Then
                        ToolStripEdit.Items.Remove(sepViewAll)
                    End If
                    If ToolStripEdit.Items.Contains(tsbViewAll) Then
                        ToolStripEdit.Items.Remove(tsbViewAll)
                    End If
                End If
            End If
            Return iRet
        Catch ex As Exception
            msErrorDescription = "Unable to setup form: " & ex.ToString
            Return -211
        End Try

    End Function

    ''' <summary>
    ''' Loads the email-marketing settings into mOptionsEM, which myLoadList reads for the
    ''' auto-inactive filter. A null result returns -101 with the error text left by the options
    ''' call; an exception returns -654.
    ''' </summary>
    Private Function myGetOptionsEM() As Integer
        Try
            If IgnoreOptionsEM Then
                'MIQ-965 And special requirement.
                mOptionsEM = ApiOptions.GetEmailMarketingSettingsDefaults(msErrorDescription)
                If mOptionsEM Is Nothing Then Return -101
                ' Turning this off means no campaign is filtered out by age when the caller asked
                ' to ignore the saved settings.
                mOptionsEM.IsAutoInactiveCampaign = False
            Else
                mOptionsEM = ApiOptions.GetEmailMarketingSettings(msErrorDescription)
                If mOptionsEM Is Nothing Then Return -101
            End If
        Catch ex As Exception
            msErrorDescription = "Error in myGetOptionsEM:" & ex.ToString
            Return -654
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Shared reload path for setup, refresh, view-all and undelete: fetch campaigns, read
    ''' settings, then fill the list. Each step runs only when the previous one returned 0, and
    ''' myLoadList needs both the list and mOptionsEM.
    ''' </summary>
    Private Function mySetupFormPart2(sDefaultID As String) As Integer

        msErrorDescription = ""
        Try
            Dim iRet As Integer = myLoadItems()
            If iRet = 0 Then iRet = myGetOptionsEM()
            If iRet = 0 Then
                'Multi select code.
                Dim sMultiSelect() As String = Nothing
                ' In multi-select mode the joined default string is split back: the first ID
                ' becomes the row to select and the full array the rows to check. For example,
                ' "A;B" gives select key A and checked keys A and B. With an empty list or in
                ' single mode, the string is used as one select key.
                If (mCampaignList?.Count > 0) AndAlso
                   (Not String.IsNullOrEmpty(sDefaultID)) AndAlso
                   (mbSetupForMultiSelect = True) Then
                    sMultiSelect = sDefaultID.Split(";"c)
                    sDefaultID = sMultiSelect(0)
                End If
                iRet = myLoadList(sDefaultID, sMultiSelect)
            End If
            Return iRet
        Catch ex As Exception
            msErrorDescription = "Unable to setup form part 2: " & ex.ToString
            Return -211
        End Try
    End Function

#End Region

#Region "Form Function"

    ''' <summary>
    ''' Picks one of three server loads: all campaigns when view-all is on, otherwise the campaigns
    ''' the user may send or may view. The undelete flag goes to the all and view loads so that
    ''' undelete mode asks for deleted campaigns. A null list returns -101 with the API's error
    ''' text.
    ''' </summary>
    Private Function myLoadItems() As Integer
        Try
            If mbShowAll Then
                mCampaignList = ApiECampaignConsole.GetCampaignConsoleAllAsList(mbSetupForUndelete, mbCanViewAll, msErrorDescription)
            Else
                If miLoadItemsBy = LoadItemsBy_Enum.AccessSend Then
                    mCampaignList = ApiECampaignConsole.GetCampaignConsoleAccessSendAsList(mbCanViewAll, msErrorDescription)
                Else
                    mCampaignList = ApiECampaignConsole.GetCampaignConsoleAccessViewAsList(mbSetupForUndelete, mbCanViewAll, msErrorDescription)
                End If
            End If
            If mCampaignList Is Nothing Then Return -101
        Catch ex As Exception
            msErrorDescription = "Unable load items: " & ex.ToString
            Return -211
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Year-first, 24-hour text, so sorting the date columns as text also orders them in time.
    ''' </summary>
    Private Const mSortableDateFormat As String = "yyyy-MM-dd HH:mm"
    Private Const mcColumnCount As Integer = 6

    ''' <summary>
    ''' Rebuilds the list view from mCampaignList without contacting the server, so callers such as
    ''' the show-inactive toggle reuse the cached list. sSelectKey is the row to select if it is
    ''' present; sCheckedKeys are the rows to check in multi-select mode. Returns 0, the code from
    ''' column setup or AddRow, or -212 on an exception.
    ''' </summary>
    Private Function myLoadList(Optional ByVal sSelectKey As String = "", Optional ByVal sCheckedKeys() As String = Nothing) As Integer

        msErrorDescription = ""

        Try
            Dim bGotItems As Boolean = False
            Dim bFoundSelect As Boolean = False

            Dim iRet As Integer = 0
            If iRet = 0 Then iRet = mySetListColumns()

            If iRet = 0 Then

                If mCampaignList?.Count > 0 Then

                    ' Reused for every row; columns 0 to 5 are refilled for each campaign before
                    ' AddRow.
                    Dim cols(mcColumnCount) As String

                    ' In undelete mode hidden campaigns are always listed, whatever the toggle
                    ' says.
                    If mbSetupForUndelete Then
                        mbShowHidden = True
                    End If

                    ' The age filter applies only when the settings enable it and view-all is off.
                    Dim isAutoInactive As Boolean = mOptionsEM.IsAutoInactiveCampaign AndAlso
                                                    (Not mbShowAll)

                    Dim dNow As DateTime = DateTime.Now
                    ' Cut-off for the age filter. For example, with AutoInactiveCampaignInDays of
                    ' 90, a campaign last edited 100 days ago is skipped and one edited 30 days
                    ' ago is shown. A value of 0 puts the cut-off at the current moment.
                    Dim dExpire As DateTime = dNow.AddDays(-mOptionsEM.AutoInactiveCampaignInDays)

                    'Write items to the list box.
                    lvwItems.BeginLoading()
                    Dim oCampaign As DorvaZa.ECampaign.ConsoleItem
                    For Each oCampaign In mCampaignList
                        ' Hidden campaigns are skipped unless hidden items are being shown.
                        If mbShowHidden OrElse (Not oCampaign.IsHidden) Then

                            If isAutoInactive Then
                                ' Compared in local time, because dExpire is built from
                                ' DateTime.Now.
                                If oCampaign.EditUTCDate.ToLocalTime() < dExpire Then
                                    Continue For
                                End If
                            End If

                            cols(0) = oCampaign.Name
                            ' Campaigns with no valid last-sent date show a dash instead.
                            If oCampaign.IsLastSentDateValid Then
                                cols(1) = oCampaign.LastSentUTCDate.ToLocalTime().ToString(mSortableDateFormat)
                            Else
                                cols(1) = "-"
                            End If

                            cols(2) = oCampaign.EditUTCDate.ToLocalTime().ToString(mSortableDateFormat)
                            cols(3) = oCampaign.CreateUTCDate.ToLocalTime().ToString(mSortableDateFormat)

                            ' Column 4 holds the deletion time in undelete mode and an Active Yes
                            ' or No otherwise, matching the header chosen in mySetListColumns.
                            If mbSetupForUndelete Then
                                cols(4) = oCampaign.DeleteUTCDate.ToLocalTime().ToString(mSortableDateFormat)
                            Else
                                If oCampaign.IsHidden Then
                                    cols(4) = "No"
                                Else
                                    cols(4) = "Yes"
                                End If
                            End If

                            cols(5) = oCampaign.OwnerName

                            ' Only rows that are actually added can set this, so a default ID that
                            ' was filtered out falls back to the first row below.
                            If oCampaign.CampaignID = sSelectKey Then
                                bFoundSelect = True
                            End If

                            bGotItems = True

                            ' A failed add stops the loop and its code is returned, but EndLoading
                            ' still runs after the loop.
                            iRet = lvwItems.AddRow(oCampaign.CampaignID, cols)
                            If iRet <> 0 Then
                                msErrorDescription = "Unable to add the item to the list. " & oCampaign.CampaignID
                                Exit For
                            End If
                        End If
                    Next
                    lvwItems.EndLoading()
                End If
            End If

            If iRet = 0 Then
                ' With no rows, sorting, selecting and checking are skipped, but the buttons below
                ' are still updated.
                If (bGotItems = True) Then
                    'Sort by name.
                    lvwItems.SortBy(0, True)

                    'Select the current item.
                    If bFoundSelect = True Then
                        ' When the requested key was not listed, row 0 is selected; after the sort
                        ' by name, that is the alphabetically first campaign.
                        lvwItems.SelectRow(sSelectKey)
                    Else
                        lvwItems.SelectRow(0)
                    End If

                    'Select checked items.
                    If lvwItems.CheckBoxes And Not sCheckedKeys Is Nothing Then
                        For iKey As Integer = 0 To sCheckedKeys.GetUpperBound(0)
                            lvwItems.CheckItem(sCheckedKeys(iKey))
                        Next
                    End If

                End If

                'Enable and disable buttons.
                tsbCopy.Enabled = bGotItems
                tsbEdit.Enabled = bGotItems
                tsbDelete.Enabled = bGotItems
                tsbProperties.Enabled = bGotItems
                tsbShowInactive.Text = IIf(mbShowHidden, "Hide Inactive", "Show Inactive").ToString

            End If

            Return iRet
        Catch ex As Exception
            msErrorDescription = "Unable to load the list: " & ex.ToString
            Return -212
        End Try
    End Function

    ''' <summary>
    ''' Clears the list view and redefines its six columns. Column index 4 changes header and width
    ''' between undelete mode (Deleted, 130) and normal mode (Active, 50). Returns SetColumns' code
    ''' or -213.
    ''' </summary>
    Private Function mySetListColumns() As Integer
        Try

            Dim sHead(mcColumnCount) As String
            Dim iWid(mcColumnCount) As Integer
            sHead(0) = "Name"
            sHead(1) = "Last Sent"
            sHead(2) = "Edited"
            sHead(3) = "Created"
            If mbSetupForUndelete Then
                sHead(4) = "Deleted"
            Else
                sHead(4) = "Active"
            End If
            sHead(5) = "Owner"

            iWid(0) = 180
            iWid(1) = 130
            iWid(2) = 130
            iWid(3) = 130
            If mbSetupForUndelete Then
                iWid(4) = 130
            Else
                iWid(4) = 50
            End If
            iWid(5) = 100

            With lvwItems

                .Clear()
                Return .SetColumns(mcColumnCount, sHead, iWid, True)

            End With

        Catch ex As Exception
            msErrorDescription = "Unable to set the list columns: " & ex.ToString
            Return -213
        End Try
    End Function

#End Region

#Region "Toolbar"

    'New
    Private Sub tsbNew_Click(sender As Object, e As EventArgs) Handles tsbNew.Click
        Dim iRet As Integer = myNew()
        If iRet <> 0 Then MAIN1.oaMsgBox(Me, msErrorDescription, "")
        lvwItems.Focus()
    End Sub

    ''' <summary>
    ''' Opens the edit form in new mode. If it saved, marks the console changed, reloads from the
    ''' server and selects the new campaign by the ID the editor returns. The function name serves
    ''' as the result variable and starts at 0.
    ''' </summary>
    Private Function myNew() As Integer
        Try
            Dim bSaved As Boolean = False
            Dim sSelectID As String = ""
            Using frm As New frmEMCampaignEditApi

                myNew = frm.SetupForm(True, "")
                If myNew = 0 Then
                    ' ShowDialog blocks until the editor closes; Saved and SavedCampaignID are
                    ' read before the Using block disposes the form.
                    frm.ShowDialog(Me)
                    bSaved = frm.Saved
                    If bSaved Then sSelectID = frm.SavedCampaignID
                    frm.Close()
                Else
                    msErrorDescription = frm.ErrorDescription
                End If
            End Using

            ' Nothing is reloaded when the editor was cancelled, so the list and selection stay as
            ' they were.
            If myNew = 0 And bSaved Then
                mbChanged = True
                myNew = myLoadItems()
                If myNew = 0 Then myNew = myLoadList(sSelectID, Nothing)
            End If

        Catch ex As Exception
            msErrorDescription = "Error in myNew: " & ex.ToString
            Return -632
        End Try
    End Function

    'Show Inactive
    Private Sub tsbShowInactive_Click(sender As Object, e As EventArgs) Handles tsbShowInactive.Click
        ' Flips the hidden filter and rebuilds from the cached list, keeping the current row
        ' selected when it stays visible.
        mbShowHidden = Not mbShowHidden
        Dim iRet As Integer = myLoadList(lvwItems.SelectedKey)
        If iRet <> 0 Then MAIN1.oaMsgBox(Me, ErrorDescription, "")
        lvwItems.Focus()
    End Sub

    'Edit
    Private Sub tsbEdit_Click(sender As Object, e As EventArgs) Handles tsbEdit.Click
        Dim iRet As Integer = myEdit()
        If iRet <> 0 Then MAIN1.oaMsgBox(Me, msErrorDescription, "")
        lvwItems.Focus()
    End Sub

    ''' <summary>
    ''' Looks up the selected row in the loaded list and checks its CanEdit flag before opening the
    ''' editor. AndAlso stops the permission test from touching a null item when nothing is
    ''' selected. After a save it reloads and selects the saved ID.
    ''' </summary>
    Private Function myEdit() As Integer
        Try
            Dim bSaved As Boolean = False
            Dim sSelectID As String = lvwItems.SelectedKey
            Dim oCampaign As DorvaZa.ECampaign.ConsoleItem = ApiECampaignConsole.FindByCampaignID(mCampaignList, sSelectID)
            If oCampaign Is Nothing Then
                myEdit = -123
                msErrorDescription = "Please select an item to edit."
            End If

            If myEdit = 0 AndAlso Not oCampaign.CanEdit Then
                myEdit = -125
                msErrorDescription = "You do not have permission to edit the selected item."
            End If

            Dim sSaveID As String = ""
            If myEdit = 0 Then
                Using frm As New frmEMCampaignEditApi
                    myEdit = frm.SetupForm(False, sSelectID)
                    If myEdit = 0 Then
                        frm.ShowDialog(Me)
                        bSaved = frm.Saved
                        If bSaved Then sSaveID = frm.SavedCampaignID
                        frm.Close()
                    Else
                        msErrorDescription = frm.ErrorDescription
                    End If
                End Using
            End If

            If myEdit = 0 And bSaved Then
                mbChanged = True
                myEdit = myLoadItems()
                If myEdit = 0 Then myEdit = myLoadList(sSaveID, Nothing)
            End If
        Catch ex As Exception
            msErrorDescription = "Error in myEdit: " & ex.ToString
            Return -632
        End Try
    End Function

    'Delete
    Private Sub tsbDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbDelete.Click
        Dim iRet As Integer = myDelete()
        If iRet <> 0 Then MAIN1.oaMsgBox(Me, msErrorDescription, "")
        lvwItems.Focus()
    End Sub

    ''' <summary>
    ''' Asks for confirmation with the campaign name, then sends a delete request built from the
    ''' global API credentials and the local time-zone ID. A transport failure returns -101 with the
    ''' HTTP error message and a denial returns -102. Only a saved result reloads the list, with no
    ''' select key, so the first row is selected. Declining the confirmation returns 0 with nothing
    ''' changed.
    ''' </summary>
    Private Function myDelete() As Integer
        Try
            Dim bSaved As Boolean = False

            Dim oSelect As DorvaZa.ECampaign.ConsoleItem = Nothing
            Dim sSelectID As String = lvwItems.SelectedKey
            If myDelete = 0 Then
                oSelect = ApiECampaignConsole.FindByCampaignID(mCampaignList, sSelectID)
                If oSelect Is Nothing Then
                    myDelete = -123
                    msErrorDescription = "Please select an item to Delete."
                End If
            End If

            If myDelete = 0 AndAlso Not oSelect.CanDelete Then
                myDelete = -125
                msErrorDescription = "You do not have permission to Delete the selected item."
            End If

            'We are ready to confirm the deletion.
            If (myDelete = 0) AndAlso
               MAIN1.oaMsgBoxYesNo(Me, "Are you sure you want to delete the item below?" & Environment.NewLine & Environment.NewLine & oSelect.Name, "", True, False) Then

                Dim rq As DorvaZa.ECampaign.DeleteRequest = New DorvaZa.ECampaign.DeleteRequest
                rq.aid = ApiCredentials.gApiAid
                rq.sid = ApiCredentials.gApiSid
                rq.tzid = TimeZoneInfo.Local.Id
                rq.CampaignID = sSelectID
                ' The request goes through the shared HTTP client; ResultObject is read only when
                ' DoAction returns 0.
                Dim api As OaApiClient.ECampaign.Delete = New OaApiClient.ECampaign.Delete(ApiHttpClient.gApiHttpClient)
                Dim iRet As Integer = api.DoAction(rq)
                If iRet <> 0 Then
                    msErrorDescription = api.HttpError.Message
                    myDelete = -101
                Else
                    Dim rslt As DorvaZa.ECampaign.DeleteResult = api.ResultObject
                    If rslt.PermissionDenied Then
                        myDelete = -102
                        msErrorDescription = "Permission denied"
                    Else
                        bSaved = rslt.IsSaved
                    End If
                End If
            End If
            If myDelete = 0 Then
                If bSaved Then
                    mbChanged = True
                    myDelete = myLoadItems()
                    If myDelete = 0 Then myDelete = myLoadList("")
                End If
            End If
        Catch ex As Exception
            msErrorDescription = "Error in myDelete: " & ex.ToString
            Return -634
        End Try
    End Function

    'Properties
    Private Sub tsbProperties_Click(sender As Object, e As EventArgs) Handles tsbProperties.Click
        Dim iRet As Integer = myProperties()
        If iRet <> 0 Then MAIN1.oaMsgBox(Me, msErrorDescription, "")
        lvwItems.Focus()
    End Sub

    ''' <summary>
    ''' Opens the properties form for the selected campaign; when it reports IsSaved, the list is
    ''' reloaded with the same row selected. The wait cursor shown during the reload is reset in
    ''' Finally on every path.
    ''' </summary>
    Private Function myProperties() As Integer
        Try

            Dim bSaved As Boolean = False
            Dim sSelectID As String = lvwItems.SelectedKey
            Dim oItem As DorvaZa.ECampaign.ConsoleItem = ApiECampaignConsole.FindByCampaignID(mCampaignList, sSelectID)
            If oItem Is Nothing Then
                myProperties = -123
                msErrorDescription = "Please select an item."
            End If

            If myProperties = 0 Then
                Using frm As New frmEMCampaignPropertiesApi
                    myProperties = frm.SetupForm(oItem.CampaignID)
                    If myProperties <> 0 Then
                        msErrorDescription = frm.ErrorDescription
                    Else
                        frm.ShowDialog(Me)
                        bSaved = frm.IsSaved
                        frm.Close()
                    End If
                End Using
            End If

            If myProperties = 0 Then
                If bSaved Then
                    mbChanged = True
                    Cursor.Current = Cursors.WaitCursor
                    myProperties = myLoadItems()
                    If myProperties = 0 Then myProperties = myLoadList(sSelectID)
                End If
            End If
        Catch ex As Exception
            msErrorDescription = "Error in myProperties: " & ex.ToString
            Return -634
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Function

#End Region

#Region "Tool Strip Select"

    ''' <summary>
    ''' The dialog closes only when myOK succeeds; otherwise the error is shown and the dialog stays
    ''' open.
    ''' </summary>
    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        Dim iRet As Integer = myOK()
        If iRet <> 0 Then
            MAIN1.oaMsgBox(Me, msErrorDescription, "")
            lvwItems.Focus()
        Else
            Me.Close()
        End If
    End Sub

    Private Sub lvwItems_DoubleClick(sender As Object, e As EventArgs) Handles lvwItems.DoubleClick
        ' Double-click acts as OK only when the select toolbar and its OK button are visible, so
        ' in editor mode it does nothing.
        If tsbOK.Visible AndAlso ToolStripSelect.Visible Then
            Dim iRet As Integer = myOK()
            If iRet <> 0 Then
                MAIN1.oaMsgBox(Me, msErrorDescription, "")
                lvwItems.Focus()
            Else
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the user's choice for the caller and sets OK on success. Multi-select reads checked
    ''' rows and single select reads the selected row. Results are reset first, so a failed attempt
    ''' leaves no earlier choice behind.
    ''' </summary>
    Private Function myOK() As Integer
        Try
            miMultiSelectCount = 0
            msSelectedID = ""
            msSelectedName = ""

            If mbSetupForMultiSelect Then
                'MultiSelect
                Dim iItemCount As Integer = 0
                Dim sKeys() As String = Nothing
                ' Returns the count and keys of checked rows; any non-zero code is reported as
                ' -144.
                myOK = lvwItems.CheckedKeys(iItemCount, sKeys)
                If myOK <> 0 Then
                    myOK = -144
                    msErrorDescription = "Unable to get the checked keys."
                ElseIf miMultiSelectMax > 0 And iItemCount > miMultiSelectMax Then
                    myOK = -145
                    msErrorDescription = String.Format("You are limited to {0} selections.", miMultiSelectMax)
                ElseIf iItemCount > 0 Then
                    ' The arrays are sized to the checked count, but only keys found in
                    ' mCampaignList are stored, so MultiSelectCount can end up lower than the
                    ' array length.
                    ReDim msMultiSelectID(iItemCount - 1)
                    ReDim msMultiSelectName(iItemCount - 1)
                    For iKey As Integer = 0 To iItemCount - 1
                        Dim oItem As DorvaZa.ECampaign.ConsoleItem = ApiECampaignConsole.FindByCampaignID(mCampaignList, sKeys(iKey))
                        If oItem IsNot Nothing Then
                            msMultiSelectID(miMultiSelectCount) = oItem.CampaignID
                            msMultiSelectName(miMultiSelectCount) = oItem.Name
                            miMultiSelectCount += 1
                        End If
                    Next
                ElseIf iItemCount = 0 And lvwItems.Items.Count = 1 Then
                    If Not String.IsNullOrEmpty(lvwItems.SelectedKey) Then
                        'This is a very unlikely possibility.
                        'This possibility is that there is only one item in the list
                        'And the Multi-Select actually has a max of 1.
                        iItemCount = 1
                        Dim sKey As String = lvwItems.SelectedKey
                        ReDim msMultiSelectID(iItemCount - 1)
                        ReDim msMultiSelectName(iItemCount - 1)
                        Dim oItem As DorvaZa.ECampaign.ConsoleItem = ApiECampaignConsole.FindByCampaignID(mCampaignList, sKey)
                        If oItem IsNot Nothing Then
                            msMultiSelectID(miMultiSelectCount) = oItem.CampaignID
                            msMultiSelectName(miMultiSelectCount) = oItem.Name
                            miMultiSelectCount += 1
                        End If
                    End If
                End If
                ' Covers both no rows checked and checked keys that all failed the lookup.
                If myOK = 0 And miMultiSelectCount = 0 Then
                    myOK = -155
                    msErrorDescription = "You have no items checked."
                End If
            Else
                'Single select
                Dim sKey As String = lvwItems.SelectedKey
                If myOK = 0 Then
                    Dim oItem As DorvaZa.ECampaign.ConsoleItem = ApiECampaignConsole.FindByCampaignID(mCampaignList, sKey)
                    If oItem IsNot Nothing Then
                        Dim sID As String = oItem.CampaignID
                        Dim sName As String = oItem.Name
                        ' Active-only mode refuses hidden campaigns; other modes accept them.
                        If mbSetupForActiveOnly AndAlso oItem.IsHidden Then
                            myOK = -124
                            msErrorDescription = "The item you selected is 'inactive'. Please select an active item or select the 'Properties' button to change the selected one to 'active'."
                        Else
                            msSelectedID = sID
                            msSelectedName = sName
                        End If
                    Else
                        myOK = -123
                        msErrorDescription = "Please make a selection."
                    End If
                End If
            End If
            ' OK becomes True only here, so any non-zero code leaves it False.
            If myOK = 0 Then mbOK = True
        Catch ex As Exception
            msErrorDescription = "Error in myOK: " & ex.ToString
            Return -634
        End Try
    End Function

    ''' <summary>
    ''' Clears the single-select result and leaves OK False, so the caller sees no selection.
    ''' </summary>
    Private Sub tsbClose_Click(sender As Object, e As EventArgs) Handles tsbClose.Click
        msSelectedID = ""
        msSelectedName = ""
        Me.Close()
    End Sub

#End Region

    'Undelete
    Private Sub tsbUndelete_Click(sender As Object, e As EventArgs) Handles tsbUndelete.Click
        Dim iRet As Integer = myUndelete()
        If iRet <> 0 Then MAIN1.oaMsgBox(Me, msErrorDescription, "")
        lvwItems.Focus()
    End Sub

    ''' <summary>
    ''' Opens a second instance of this dialog in undelete mode to pick a deleted campaign, then
    ''' sends an undelete request for it. If that instance loads no campaigns, it returns -144
    ''' without showing the dialog. A cancelled pick leaves SelectedID empty, so no request is sent.
    ''' </summary>
    Private Function myUndelete() As Integer
        Try
            Dim sSelectID As String
            Dim bChanged As Boolean
            msErrorDescription = ""

            sSelectID = ""
            Using frm As New frmEMCampaignConsoleApi
                With frm
                    myUndelete = .SetupForUndelete()
                    If myUndelete = 0 Then
                        If .ItemCount > 0 Then
                            .ShowDialog(Me)
                            bChanged = .Changed
                            sSelectID = .SelectedID
                        Else
                            myUndelete = -144
                            msErrorDescription = "There are no deleted items to 'undelete'."
                        End If
                    Else
                        msErrorDescription = .ErrorDescription
                    End If
                End With
            End Using

            If (myUndelete = 0) AndAlso
               (sSelectID.Length > 0) Then

                Dim rq As DorvaZa.ECampaign.UndeleteRequest = New DorvaZa.ECampaign.UndeleteRequest
                rq.aid = ApiCredentials.gApiAid
                rq.sid = ApiCredentials.gApiSid
                rq.tzid = TimeZoneInfo.Local.Id
                rq.CampaignID = sSelectID
                Dim api As OaApiClient.ECampaign.Undelete = New OaApiClient.ECampaign.Undelete(ApiHttpClient.gApiHttpClient)
                Dim iRet As Integer = api.DoAction(rq)
                If iRet <> 0 Then
                    msErrorDescription = api.HttpError.Message
                    myUndelete = -101
                Else
                    Dim rslt As DorvaZa.ECampaign.UndeleteResult = api.ResultObject
                    If rslt.PermissionDenied Then
                        myUndelete = -102
                        msErrorDescription = "Permission denied"
                    Else
                        bChanged = True
                    End If
                End If

            End If

            ' mbShowHidden is turned on before the reload so hidden campaigns are listed, and the
            ' restored ID is passed as the row to select while the whole load path runs again from
            ' the server.
            If (myUndelete = 0) AndAlso
               (bChanged = True) Then
                mbChanged = True
                mbShowHidden = True
                myUndelete = mySetupFormPart2(sSelectID)
            End If
        Catch ex As Exception
            msErrorDescription = "Error in myOK: " & ex.ToString
            Return -634
        End Try
    End Function

    'Copy
    Private Sub tsbCopy_Click(sender As Object, e As EventArgs) Handles tsbCopy.Click
        Dim iRet As Integer = myCopy()
        If iRet <> 0 Then MAIN1.oaMsgBox(Me, msErrorDescription, "")
        lvwItems.Focus()
    End Sub

    ''' <summary>
    ''' Opens the editor in new mode seeded with the selected campaign's ID, then reloads and
    ''' selects the copy by the ID the editor saved it under.
    ''' </summary>
    Private Function myCopy() As Integer
        Try
            Dim bSaved As Boolean = False
            Dim sSelectID As String = lvwItems.SelectedKey
            Dim oItem As DorvaZa.ECampaign.ConsoleItem = ApiECampaignConsole.FindByCampaignID(mCampaignList, sSelectID)
            If oItem Is Nothing Then
                myCopy = -123
                msErrorDescription = "Please select an item to copy."
            End If

            Dim sCopyID As String = ""
            If myCopy = 0 Then
                Using frm As New frmEMCampaignEditApi
                    myCopy = frm.SetupForm(True, oItem.CampaignID)
                    If myCopy = 0 Then
                        frm.ShowDialog(Me)
                        bSaved = frm.Saved
                        If bSaved Then sCopyID = frm.SavedCampaignID
                        frm.Close()
                    Else
                        msErrorDescription = frm.ErrorDescription
                    End If
                End Using
            End If

            If myCopy = 0 And bSaved Then
                mbChanged = True
                myCopy = myLoadItems()
                If myCopy = 0 Then myCopy = myLoadList(sCopyID, Nothing)
            End If
        Catch ex As Exception
            msErrorDescription = "Error in myCopy: " & ex.ToString
            Return -632
        End Try
    End Function

    'Refresh
    Private Sub tsbRefresh_Click(sender As Object, e As EventArgs) Handles tsbRefresh.Click
        Dim iRet As Integer = myRefresh()
        If iRet <> 0 Then MAIN1.oaMsgBox(Me, msErrorDescription, "")
        lvwItems.Focus()
    End Sub

    ''' <summary>
    ''' Fetches campaigns and settings from the server again and redraws the list, keeping the
    ''' current row when it is still present.
    ''' </summary>
    Private Function myRefresh() As Integer
        Try
            myRefresh = mySetupFormPart2(lvwItems.SelectedKey)
        Catch ex As Exception
            msErrorDescription = "Error in myRefresh: " & ex.ToString
            Return -632
        End Try
    End Function

    'Help
    Private Sub tsbHelp_Click(sender As Object, e As EventArgs) Handles tsbHelp.Click
        Dim iRet As Integer = myHelp()
        If iRet <> 0 Then MAIN1.oaMsgBox(Me, msErrorDescription, "")
        lvwItems.Focus()
    End Sub

    ''' <summary>
    ''' For the SendEmails help mode, builds three title and text pairs and shows them in
    ''' frmHelpNet. Other modes have no built-in text, so an external support page is opened through
    ''' clsShellExec3 instead.
    ''' </summary>
    Private Function myHelp() As Integer
        Try
            Dim sHelpTitle() As String = Nothing
            Dim sHelpText() As String = Nothing
            Dim sHelpTopic As String = ""

            Select Case miHelpButton
                Case Help_Enum.SendEmails
                    sHelpTopic = "Selecting a Campaign"
                    ' ReDim with an upper bound of 2 gives three entries, at indexes 0 to 2.
                    ReDim sHelpText(2)
                    ReDim sHelpTitle(2)
                    sHelpTitle(0) = sHelpTopic
                    sHelpText(0) = "In this step, you are required to select a campaign that will be sent to your contacts. The basic concept is a campaign sends the email document to your contacts. If you have an email document that you want to send, just click on the 'New' button to create a new campaign for that email document."
                    sHelpTitle(1) = "What are the main benefits of campaigns?"
                    sHelpText(1) = "Once again, the basic concept is a campaign sends the email document to your contacts." & Environment.NewLine &
                                   "An email document is something that can be sent to your contacts as part of a campaign. It is the content that will appear in each contact's inbox." & Environment.NewLine &
                                   "A campaign is used to actually send an email document to your contacts. As the emails are sent, the campaign records all activity of the email. including the click of your links in the email, opening the email, unsubscribing, and more. Furthermore, campaigns are automatically configured to send you an instant email notification of each contact’s activities, allowing you to immediately follow up with the contact one-on-one while the contact is potentially interested."
                    sHelpTitle(2) = "Can I resend the same campaign? No... but yes!"
                    sHelpText(2) = "Here's the 'No' part. A campaign can be sent to a contact only once. You can add more contacts to an existing campaign and any contacts that have already been sent the campaign will automatically be removed from the list." & Environment.NewLine &
                                   "Here's the 'Yes' part. To send the email document a second time to the same contacts, you would create a new campaign and associate it with the same email document. A huge benefit to this is all the activity of the campaign is kept separately for each campaign. You can then view the activities (clicks on your link, etc.) both individually and collectively."
            End Select

            If sHelpText Is Nothing Then
                Dim sh As New clsShellExec3
                sh.ShellExecuteOpen2("https://support.example", "", "")
            Else
                Using frm As New frmHelpNet
                    With frm
                        Dim iRet As Integer = .SetupForm(sHelpTopic, sHelpTitle, sHelpText)
                        ' A setup failure of the help form is shown here directly, and the
                        ' function still returns 0.
                        If iRet <> 0 Then
                            MAIN1.oaMsgBox(Me, .ErrorDescription, "")
                        Else
                            .ShowDialog(Me)
                        End If
                        .Close()
                    End With
                End Using
            End If
        Catch ex As Exception
            msErrorDescription = "Error in myHelp: " & ex.ToString
            Return -632
        End Try
    End Function

    ''' <summary>
    ''' Resizes the dialog to at most 800 by 800, keeping its centre when the screen is larger.
    ''' Otherwise it fills the working area from the left or top edge without going below the
    ''' minimum size. For example, a 600 by 500 form on a 1920 by 1080 working area moves left by
    ''' 100 and up by 150 and becomes 800 by 800. Nothing changes when the form is already larger
    ''' than the working area, and any exception is swallowed so loading continues.
    ''' </summary>
    Private Sub frm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Dim szWorkingArea As Size = My.Computer.Screen.WorkingArea.Size
            If (szWorkingArea.Width >= Me.Size.Width) AndAlso
               (szWorkingArea.Height >= Me.Size.Height) Then

                Dim szNew As Size = My.Computer.Screen.WorkingArea.Size
                Dim ptNew As Point = Me.Location
                If szWorkingArea.Width > 800 Then
                    ptNew.X = ptNew.X - CInt((800 - Me.Size.Width) / 2)
                    szNew.Width = 800
                ElseIf szWorkingArea.Width < Me.MinimumSize.Width Then
                    ptNew.X = 0
                    szNew.Width = Me.MinimumSize.Width
                Else
                    ptNew.X = 0
                    szNew.Width = szWorkingArea.Width
                End If

                If szWorkingArea.Height > 800 Then
                    ptNew.Y = ptNew.Y - CInt((800 - Me.Size.Height) / 2)
                    szNew.Height = 800
                ElseIf szWorkingArea.Height < Me.MinimumSize.Height Then
                    ptNew.Y = 0
                    szNew.Height = Me.MinimumSize.Height
                Else
                    ptNew.Y = 0
                    szNew.Height = szWorkingArea.Height
                End If
                Me.Size = szNew
                Me.Location = ptNew
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsbGroup_Click(sender As Object, e As EventArgs) Handles tsbGroup.Click
        Dim iRet = myCampaignGroupConsole()
        If iRet <> 0 Then
            MAIN1.oaMsgBox(Me, "Error in Campaign Group Console: " & Me.ErrorDescription, "")
        End If
    End Sub

    ''' <summary>
    ''' Opens the campaign group console in its edit mode and copies its setup error text, so the
    ''' click handler can display it.
    ''' </summary>
    Private Function myCampaignGroupConsole() As Integer
        Try
            Using frm As New frmEMCampaignGroupConsoleApi
                With frm
                    myCampaignGroupConsole = .SetupForEdit("")
                    If myCampaignGroupConsole = 0 Then
                        .ShowDialog(Me)
                    Else
                        msErrorDescription = .ErrorDescription
                    End If
                End With
            End Using
        Catch ex As Exception
            msErrorDescription = ex.ToString
            Return -134
        End Try
    End Function

    ''' <summary>
    ''' Keeps the selected key only if it is still in the loaded list, then toggles view-all,
    ''' updates the caption and reloads from the server. Exit Try jumps to Finally, which shows any
    ''' error text, so the permission message takes the same path as load errors.
    ''' </summary>
    Private Sub tsbViewAll_Click(sender As Object, e As EventArgs) Handles tsbViewAll.Click
        Dim iRet As Integer = 0
        Try
            msErrorDescription = ""
            Dim sKeyID As String = lvwItems.SelectedKey
            ' A key whose row is missing from the cached list is dropped, so the reload falls back
            ' to the first row.
            If Not ApiECampaignConsole.IsCampaignIDFound(mCampaignList, sKeyID) Then sKeyID = ""

            If mbCanViewAll = False Then
                iRet = -101
                msErrorDescription = "You do not have permission for this feature."
                Exit Try
            End If

            mbShowAll = Not mbShowAll
            Dim sNewText As String = Nothing
            If mbShowAll Then
                sNewText = "Hide All"
            Else
                sNewText = "Show All"
            End If
            tsbViewAll.Text = sNewText
            iRet = mySetupFormPart2(sKeyID)

        Catch ex As Exception
            iRet = -1023
            msErrorDescription = ex.ToString
        Finally
            If String.IsNullOrWhiteSpace(msErrorDescription) = False Then
                MAIN1.oaMsgBox(Me, msErrorDescription, "")
            End If
        End Try
    End Sub

    Private Sub tsbOutbox_Click(sender As Object, e As EventArgs) Handles tsbOutbox.Click
        Dim iRet = myOutboxConsole()
        If iRet <> 0 Then
            MAIN1.oaMsgBox(Me, msErrorDescription, "")
        End If
    End Sub

    ''' <summary>
    ''' Opens the outbox console only for QUAVABEX-type users, matching the button removal in
    ''' mySetupForm; other users get -101 with a permission message.
    ''' </summary>
    Private Function myOutboxConsole() As Integer
        Try
            msErrorDescription = ""

            'MIQ-1005 QUAVABEX customers should not have outbox
            If (AccLogin4.gCurrentUser.IsUserType_QUAVABEX) Then

                Using frm As New frmEMOutboxConsoleApi
                    With frm
                        myOutboxConsole = .SetupForm()
                        If myOutboxConsole = 0 Then
                            .ShowDialog(Me)
                        Else
                            msErrorDescription = .ErrorDescription
                        End If
                    End With
                End Using

            Else
                myOutboxConsole = -101
                msErrorDescription = "You do not have permission for this feature."
            End If
        Catch ex As Exception
            msErrorDescription = "Error in myOutboxConsole: " & ex.ToString
            Return -634
        End Try
    End Function

End Class
End Namespace
