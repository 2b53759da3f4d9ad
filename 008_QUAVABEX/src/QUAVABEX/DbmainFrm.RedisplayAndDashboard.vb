' Keeps the main form's visible layout in step with feature switches, user rights and saved view
' settings, and routes dashboard and search-criteria events to shared modules. RedisplayAll is the
' central pass. It suspends layout, prunes menu and toolbar items for disabled features, rebuilds
' the folder tab strip and both dashboard tab strips from scratch while keeping the user's
' selected tab, then resumes layout. Buttons that change a view setting call it again afterwards.
' Web dashboard commands and dashboard record ID changes are stored in form fields and replayed
' from timer ticks, so the work runs after the triggering event has returned.
Imports DorvaZa
Imports OaApiModels.Models
Imports DorvaZa.Rights

Namespace QUAVABEX
Partial Public Class DbmainFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds every feature- and setting-dependent part of the screen in one pass, and is called
    ''' again whenever a setting it reads changes. Pass suspend False only when the caller already
    ''' holds layout suspended. In that case no SuspendLayout/ResumeLayout pair is issued here, and
    ''' each add or remove below may trigger its own layout.
    ''' </summary>
    Public Sub RedisplayAll(Optional ByVal suspend As Boolean = True)
        ' A failing statement is skipped and the pass continues, so one missing control or setting
        ' still leaves the rest of the screen updated rather than stopping halfway.
        On Error Resume Next

        ' When this flag is off nothing is redrawn. Callers such as the close and search-mode
        ' buttons still record their setting change first, so the change shows on the next
        ' redisplay that is allowed to run.
        If RedisplayAllEnabled = False Then Exit Sub

        ' Layout is suspended on each container touched below and resumed at the end, so the many
        ' add, remove and visibility changes cause one layout instead of one per change.
        If suspend = True Then
            Me.ToolBarDash.SuspendLayout()
            Me.toolstripCrm.SuspendLayout()
            Me.toolstripMarketing.SuspendLayout()
            Me.splitFolderNew.SuspendLayout()
            Me.TabControlFolders.SuspendLayout()
            Me.TabControlDash1.SuspendLayout()
            Me.TabControlDash2.SuspendLayout()
            Me.panelDashboard.SuspendLayout()
            Me.splitDashboardNew.SuspendLayout()
            Me.TableLayoutMain.SuspendLayout()
            Me.SuspendLayout()
        End If

        Me.TableLayoutMain.Visible = True

        ' Extended mode shows the search result tabs and the button that switches to extended.
        ' Simple mode shows the opposite button and also hides the extra advanced search control.
        ' Extended mode leaves that control's visibility as it was.
        If mPBViewSettings.IsMainScreenMode_Extended() Then
            Me.picSearchLess.Visible = False
            Me.picSearchMore.Visible = True
            Me.panelSRTabs.Visible = True

        Else
            Me.picSearchLess.Visible = True
            Me.picSearchMore.Visible = False
            Me.ctlMoreAdvSearch.Visible = False
            Me.panelSRTabs.Visible = False
        End If

        'CONTACT MENU
        If gFeatureStatus.IsDisableContactLog = True Then
            ' Menu items for disabled features are only removed here and never re-added, so once
            ' gone they stay gone for the life of the form. The Contains check lets repeated
            ' redisplays skip items already removed.
            If Me.mnuContact.DropDownItems.Contains(Me.mnuContact_EditLogs) = True _
            Then Me.mnuContact.DropDownItems.Remove(Me.mnuContact_EditLogs)
        End If

        If gFeatureStatus.IsDisableDocLink = True Then
            If Me.mnuContact.DropDownItems.Contains(Me.mnuContact_EditDocLinks) = True _
            Then Me.mnuContact.DropDownItems.Remove(Me.mnuContact_EditDocLinks)
        End If

        If gFeatureStatus.IsDisableContactLink = True Then
            If Me.mnuContact.DropDownItems.Contains(Me.mnuContact_EditLinks) = True _
             Then Me.mnuContact.DropDownItems.Remove(Me.mnuContact_EditLinks)
        End If

        If gFeatureStatus.IsDisableIntels = True Then
            If Me.mnuContact.DropDownItems.Contains(Me.mnuContact_EditIntels) = True _
            Then Me.mnuContact.DropDownItems.Remove(Me.mnuContact_EditIntels)
        End If

        If gFeatureStatus.IsCalContactDisabled = True Then
            If Me.mnuContact.DropDownItems.Contains(Me.mnuContact_NewAction) = True _
                Then Me.mnuContact.DropDownItems.Remove(Me.mnuContact_NewAction)
        End If

        'FOLDERS
        If gFeatureStatus.IsDisableMailingLists = True _
        Then
            ' Disabling mailing lists removes the entry from both the Folders menu and the
            ' Marketing menu. The same switch later also removes the dashboard toolbar button and
            ' the panel-1 tab.
            If Me.mnuFolders.DropDownItems.Contains(Me.mnuMailingListFolders) = True _
            Then Me.mnuFolders.DropDownItems.Remove(Me.mnuMailingListFolders)
            If Me.mnuMarketing.DropDownItems.Contains(tsmContactMailingLists) = True _
            Then Me.mnuMarketing.DropDownItems.Remove(tsmContactMailingLists)
        End If

        'TOOLS
        If gFeatureStatus.IsDisableStartIXRERIA = True _
        Then
            ' The IXRERIA item is a child of mnuTools_Sep3, so it is removed from that item's
            ' drop-down and not from the Tools menu itself.
            If Me.mnuTools_Sep3.DropDownItems.Contains(Me.mnuTools_IXRERIA) = True Then _
                Me.mnuTools_Sep3.DropDownItems.Remove(Me.mnuTools_IXRERIA)
        End If

        Call myDisplayFoldersArea()

        'TABS
        Dim oSelectTabP As TabPage = Me.TabControlFolders.SelectedTab

        ' The selected folder tab is captured first. Then every optional page is removed and the
        ' allowed ones are re-added in a fixed order, so the strip order never depends on which
        ' pages existed before and no page can be added twice. Removing the selected page can move
        ' the selection, which is why it is restored afterwards.
        If Me.TabControlFolders.TabPages.Contains(Me.TabPageSearchAllPB) Then Me.TabControlFolders.TabPages.Remove(Me.TabPageSearchAllPB)
        If Me.TabControlFolders.TabPages.Contains(Me.TabPageSearchWebsites) Then Me.TabControlFolders.TabPages.Remove(Me.TabPageSearchWebsites)
        If Me.TabControlFolders.TabPages.Contains(Me.TabPageSearchCampaigns) Then Me.TabControlFolders.TabPages.Remove(Me.TabPageSearchCampaigns)
        If Me.TabControlFolders.TabPages.Contains(Me.TabPageSearchCampaignGroups) Then Me.TabControlFolders.TabPages.Remove(Me.TabPageSearchCampaignGroups)
        If Me.TabControlFolders.TabPages.Contains(Me.TabPageSearchImportFolders) Then Me.TabControlFolders.TabPages.Remove(Me.TabPageSearchImportFolders)

        ' The whole-phonebook tab needs both the view-all right and a multi-user setup, and it
        ' still respects the user's hide setting. For example, a single user who holds the right
        ' never gets this tab.
        If gPBUserRights.Folders_ViewAllMyPhoneBook = True AndAlso gCurrentUser.IsSingleUser = False Then
            If mPBViewSettings.IsHideFoldersTabs(mPBViewSettings.FoldersTab_AllPB) = False Then Me.TabControlFolders.TabPages.Add(Me.TabPageSearchAllPB)
        End If

        ' The three marketing-related tabs depend first on the email marketing feature and then on
        ' their own hide flags. The import tab after them depends only on its hide flag.
        If gFeatureStatus.IsDisableEmailMarketingUser = False Then
            If mPBViewSettings.IsHideFoldersTabs(mPBViewSettings.FoldersTab_Marketing) = False Then Me.TabControlFolders.TabPages.Add(Me.TabPageSearchWebsites)
            If mPBViewSettings.IsHideFoldersTabs(mPBViewSettings.FoldersTab_SentEmails) = False Then Me.TabControlFolders.TabPages.Add(Me.TabPageSearchCampaigns)
            If mPBViewSettings.IsHideFoldersTabs(mPBViewSettings.FoldersTab_ByGroups) = False Then Me.TabControlFolders.TabPages.Add(Me.TabPageSearchCampaignGroups)
        End If

        If mPBViewSettings.IsHideFoldersTabs(mPBViewSettings.FoldersTab_Import) = False Then Me.TabControlFolders.TabPages.Add(Me.TabPageSearchImportFolders)

        ' Reselects the previously active page only if it was re-added. If that page is now
        ' hidden, the control keeps whatever selection the removals left. The loop compares by
        ' reference because the same TabPage objects are removed and re-added.
        If Not (oSelectTabP Is Nothing) Then
            For Each ctab As System.Windows.Forms.TabPage In Me.TabControlFolders.TabPages
                If ctab Is oSelectTabP Then
                    Me.TabControlFolders.SelectedTab = oSelectTabP
                    Exit For
                End If
            Next
        End If

        'MARKETING TOOL BAR
        If gFeatureStatus.IsDisableEmailMarketingUser = False Then
            ' With email marketing disabled this whole block is skipped, so the marketing
            ' toolbar's visibility and its items keep whatever state they had before.
            Me.toolstripMarketing.Visible = Not mPBViewSettings.HideMarketingToolBar

            ' Each button, separator and label is shown or hidden by looking up its control Name
            ' in the saved marketing hide list. Items of any other type keep their current
            ' visibility.
            For Each o As Object In Me.toolstripMarketing.Items

                If TypeOf (o) Is ToolStripButton = True Then
                    Dim oButton As ToolStripButton = CType(o, ToolStripButton)
                    oButton.Visible = Not mPBViewSettings.IsHideMarketingButton(oButton.Name)

                ElseIf TypeOf (o) Is ToolStripSeparator = True Then
                    Dim oSeparator As ToolStripSeparator = CType(o, ToolStripSeparator)
                    oSeparator.Visible = Not mPBViewSettings.IsHideMarketingButton(oSeparator.Name)

                ElseIf TypeOf (o) Is ToolStripLabel = True Then
                    Dim oLabel As ToolStripLabel = CType(o, ToolStripLabel)
                    oLabel.Visible = Not mPBViewSettings.IsHideMarketingButton(oLabel.Name)

                End If

            Next
        End If

        ' Items for disabled features are removed from the CRM toolbar before the visibility loop
        ' below. Because they are no longer in the collection, the per-name settings in that loop
        ' cannot bring them back.
        If gFeatureStatus.IsDisableStartCalendar = True Then
            If Me.toolstripCrm.Items.Contains(Me.tsbToday) = True Then Me.toolstripCrm.Items.Remove(Me.tsbToday)
            If Me.toolstripCrm.Items.Contains(Me.tsbCalendar) = True Then Me.toolstripCrm.Items.Remove(Me.tsbCalendar)
        End If

        If gFeatureStatus.IsDisableZipcodeLookup = True Then
            If Me.toolstripCrm.Items.Contains(Me.tsbZipCodeLookup) = True Then Me.toolstripCrm.Items.Remove(Me.tsbZipCodeLookup)
            If Me.toolstripCrm.Items.Contains(Me.tsbZipDistance) = True Then Me.toolstripCrm.Items.Remove(Me.tsbZipDistance)
        End If

        ' The CRM toolbar follows the same per-name pattern as the marketing strip, but uses the
        ' CRM hide list and runs regardless of the email marketing switch.
        Me.toolstripCrm.Visible = Not mPBViewSettings.HideCrmToolBar

        For Each o As Object In Me.toolstripCrm.Items

            If TypeOf (o) Is ToolStripButton = True Then
                Dim oButton As ToolStripButton = CType(o, ToolStripButton)
                oButton.Visible = Not mPBViewSettings.IsHideCrmButton(oButton.Name)

            ElseIf TypeOf (o) Is ToolStripSeparator = True Then
                Dim oSeparator As ToolStripSeparator = CType(o, ToolStripSeparator)
                oSeparator.Visible = Not mPBViewSettings.IsHideCrmButton(oSeparator.Name)

            ElseIf TypeOf (o) Is ToolStripLabel = True Then
                Dim oLabel As ToolStripLabel = CType(o, ToolStripLabel)
                oLabel.Visible = Not mPBViewSettings.IsHideCrmButton(oLabel.Name)

            End If

        Next

        ' Dashboard toolbar items are pruned by the same feature switches that later decide the
        ' dashboard tabs, so buttons and tabs stay consistent for each feature.
        If gFeatureStatus.IsDisableEmailMarketingUser = True Then
            If Me.ToolBarDash.Items.Contains(Me.tsbMarketingFolders) = True Then Me.ToolBarDash.Items.Remove(Me.tsbMarketingFolders)
            If Me.ToolBarDash.Items.Contains(Me.tsbSendMarketingEmail) = True Then Me.ToolBarDash.Items.Remove(Me.tsbSendMarketingEmail)
        End If

        If gFeatureStatus.IsDisableDataSheet = True Then
            If Me.ToolBarDash.Items.Contains(Me.tsbDashDataSheet) = True Then Me.ToolBarDash.Items.Remove(Me.tsbDashDataSheet)
        End If

        If gFeatureStatus.IsDisableMailingLists = True Then
            If Me.ToolBarDash.Items.Contains(Me.tsbDashMailingLists) = True Then Me.ToolBarDash.Items.Remove(Me.tsbDashMailingLists)
        End If

        If gFeatureStatus.IsCalContactDisabled = True Then
            If Me.ToolBarDash.Items.Contains(Me.tsbDashAction) = True Then Me.ToolBarDash.Items.Remove(Me.tsbDashAction)
        End If

        ' The toolbar's own visibility comes from the saved setting. Each remaining item is then
        ' checked by Name against the dashboard hide list.
        Me.ToolBarDash.Visible = Not mPBViewSettings.HideDashboardToolBar

        For Each o As Object In Me.ToolBarDash.Items

            If TypeOf (o) Is ToolStripButton = True Then
                Dim oButton As ToolStripButton = CType(o, ToolStripButton)
                oButton.Visible = Not mPBViewSettings.IsHideDashboardButton(oButton.Name)

            ElseIf TypeOf (o) Is ToolStripSeparator = True Then
                Dim oSeparator As ToolStripSeparator = CType(o, ToolStripSeparator)
                oSeparator.Visible = Not mPBViewSettings.IsHideDashboardButton(oSeparator.Name)

            ElseIf TypeOf (o) Is ToolStripLabel = True Then
                Dim oLabel As ToolStripLabel = CType(o, ToolStripLabel)
                oLabel.Visible = Not mPBViewSettings.IsHideDashboardButton(oLabel.Name)

            End If

        Next

        'DASHBOARD
        Dim oSelectTabD1 As TabPage = Me.TabControlDash1.SelectedTab

        '----DASHBOARD PANEL 1
        If Me.TabControlDash1.TabPages.Contains(Me.TabPageMailingLists) Then Me.TabControlDash1.TabPages.Remove(Me.TabPageMailingLists)
        ' As with the folder tabs, the panel-1 selection is captured, all optional pages are
        ' removed, and the allowed ones are re-added in a fixed order. Categories is the only
        ' panel-1 tab gated by its hide setting alone.
        If Me.TabControlDash1.TabPages.Contains(Me.TabPageMarketing) Then Me.TabControlDash1.TabPages.Remove(Me.TabPageMarketing)
        If Me.TabControlDash1.TabPages.Contains(Me.TabPageCats) Then Me.TabControlDash1.TabPages.Remove(Me.TabPageCats)
        If Me.TabControlDash1.TabPages.Contains(Me.TabPageDataSheet) Then Me.TabControlDash1.TabPages.Remove(Me.TabPageDataSheet)
        If Me.TabControlDash1.TabPages.Contains(Me.TabPageReferrals) Then Me.TabControlDash1.TabPages.Remove(Me.TabPageReferrals)

        If gFeatureStatus.IsDisableMailingLists = False Then
            If mPBViewSettings.IsHideDashboardPanel1Tab(mPBViewSettings.DashboardPanel1Tab_MailingLists) = False Then Me.TabControlDash1.TabPages.Add(Me.TabPageMailingLists)
        End If

        If gFeatureStatus.IsDisableEmailMarketingUser = False Then
            If mPBViewSettings.IsHideDashboardPanel1Tab(mPBViewSettings.DashboardPanel1Tab_Marketing) = False Then Me.TabControlDash1.TabPages.Add(Me.TabPageMarketing)
        End If

        If mPBViewSettings.IsHideDashboardPanel1Tab(mPBViewSettings.DashboardPanel1Tab_Categories) = False Then Me.TabControlDash1.TabPages.Add(Me.TabPageCats)

        If gFeatureStatus.IsDisableDataSheet = False Then
            If mPBViewSettings.IsHideDashboardPanel1Tab(mPBViewSettings.DashboardPanel1Tab_DataSheet) = False Then Me.TabControlDash1.TabPages.Add(Me.TabPageDataSheet)
        End If

        If gFeatureStatus.IsDisableReferralLink = False Then
            If mPBViewSettings.IsHideDashboardPanel1Tab(mPBViewSettings.DashboardPanel1Tab_Referrals) = False Then Me.TabControlDash1.TabPages.Add(Me.TabPageReferrals)
        End If

        ' Uses the same reference-based restore as the folder tabs, keeping the user on their
        ' panel-1 tab across redisplays while that tab is still allowed.
        If Not (oSelectTabD1 Is Nothing) Then
            For Each ctab As System.Windows.Forms.TabPage In Me.TabControlDash1.TabPages
                If ctab Is oSelectTabD1 Then
                    Me.TabControlDash1.SelectedTab = oSelectTabD1
                    Exit For
                End If
            Next
        End If

        '----DASHBOARD PANEL 2
        Dim oSelectTabD2 As TabPage = Me.TabControlDash2.SelectedTab

        ' Panel 2 is rebuilt the same way. The actions tab is gated by the calendar-contact switch
        ' and by the hide key named for the calendar. Notes and fields are gated only by their
        ' hide flags.
        If Me.TabControlDash2.TabPages.Contains(Me.TabPageMyNotes) Then Me.TabControlDash2.TabPages.Remove(Me.TabPageMyNotes)
        If Me.TabControlDash2.TabPages.Contains(Me.TabPageSentEmails) Then Me.TabControlDash2.TabPages.Remove(Me.TabPageSentEmails)
        If Me.TabControlDash2.TabPages.Contains(Me.TabPageActions) Then Me.TabControlDash2.TabPages.Remove(Me.TabPageActions)
        If Me.TabControlDash2.TabPages.Contains(Me.TabPageFields) Then Me.TabControlDash2.TabPages.Remove(Me.TabPageFields)
        If Me.TabControlDash2.TabPages.Contains(Me.TabPageLog) Then Me.TabControlDash2.TabPages.Remove(Me.TabPageLog)
        If Me.TabControlDash2.TabPages.Contains(Me.TabPageLinks) Then Me.TabControlDash2.TabPages.Remove(Me.TabPageLinks)
        If Me.TabControlDash2.TabPages.Contains(Me.TabPageDocLinks) Then Me.TabControlDash2.TabPages.Remove(Me.TabPageDocLinks)
        If Me.TabControlDash2.TabPages.Contains(Me.TabPageBackground) Then Me.TabControlDash2.TabPages.Remove(Me.TabPageBackground)

        If mPBViewSettings.IsHideDashboardPanel2Tab(mPBViewSettings.DashboardPanel2Tab_MyNotes) = False Then Me.TabControlDash2.TabPages.Add(Me.TabPageMyNotes)
        If gFeatureStatus.IsDisableEmailMarketingUser = False Then
            If mPBViewSettings.IsHideDashboardPanel2Tab(mPBViewSettings.DashboardPanel2Tab_SentEmails) = False Then Me.TabControlDash2.TabPages.Add(Me.TabPageSentEmails)
        End If

        If gFeatureStatus.IsCalContactDisabled = False Then
            If mPBViewSettings.IsHideDashboardPanel2Tab(mPBViewSettings.DashboardPanel2Tab_Calendar) = False Then Me.TabControlDash2.TabPages.Add(Me.TabPageActions)
        End If

        If mPBViewSettings.IsHideDashboardPanel2Tab(mPBViewSettings.DashboardPanel2Tab_Fields) = False Then Me.TabControlDash2.TabPages.Add(Me.TabPageFields)

        If gFeatureStatus.IsDisableContactLog = False Then
            If mPBViewSettings.IsHideDashboardPanel2Tab(mPBViewSettings.DashboardPanel2Tab_Log) = False Then Me.TabControlDash2.TabPages.Add(Me.TabPageLog)
        End If

        If gFeatureStatus.IsDisableContactLink = False Then
            If mPBViewSettings.IsHideDashboardPanel2Tab(mPBViewSettings.DashboardPanel2Tab_Links) = False Then Me.TabControlDash2.TabPages.Add(Me.TabPageLinks)
        End If

        If gFeatureStatus.IsDisableDocLink = False Then
            If mPBViewSettings.IsHideDashboardPanel2Tab(mPBViewSettings.DashboardPanel2Tab_DocLinks) = False Then Me.TabControlDash2.TabPages.Add(Me.TabPageDocLinks)
        End If

        If gFeatureStatus.IsDisableIntels = False Then
            If mPBViewSettings.IsHideDashboardPanel2Tab(mPBViewSettings.DashboardPanel2Tab_Background) = False Then Me.TabControlDash2.TabPages.Add(Me.TabPageBackground)
        End If

        ' Restores the panel-2 selection by reference, exactly as for panel 1.
        If Not (oSelectTabD2 Is Nothing) Then
            For Each ctab As System.Windows.Forms.TabPage In Me.TabControlDash2.TabPages
                If ctab Is oSelectTabD2 Then
                    Me.TabControlDash2.SelectedTab = oSelectTabD2
                    Exit For
                End If
            Next
        End If

        'RESIZE BUTTONS & LISTVIEWS & FIX COLUMNS IF TOUCHSCREEN
        Call mySizeForTouchScreen()

        ' The background tab can be added above and then removed again here when the add-in
        ' setting is off. It therefore appears only when the intels feature, its hide flag and
        ' this add-in setting all allow it. This check runs after the touch-screen sizing call.
        If mAddinSettings.BackgroundIntel = False Then
            If Me.TabControlDash2.TabPages.Contains(Me.TabPageBackground) Then Me.TabControlDash2.TabPages.Remove(Me.TabPageBackground)
        End If

        ' These positioning calls come after all tabs, toolbars and search controls have their
        ' final visibility for this pass.
        Call Me.PositionSR()

        Call Me.ButtonPadSetPosition()

        'HIDE TREEVIEW COMPATIBILITY CATEGORIES-Dont' display anywhere
        Me.tvCat.Visible = False
        Me.cmdReloadCats.Visible = False

        ' Resumes in exactly the reverse of the suspend order above, the form first and the
        ' dashboard toolbar last. Any suspend added above needs a matching resume here.
        If suspend = True Then
            Me.ResumeLayout()
            Me.TableLayoutMain.ResumeLayout()
            Me.splitDashboardNew.ResumeLayout()
            Me.panelDashboard.ResumeLayout()
            Me.TabControlDash2.ResumeLayout()
            Me.TabControlDash1.ResumeLayout()
            Me.TabControlFolders.ResumeLayout()
            Me.splitFolderNew.ResumeLayout()
            Me.toolstripMarketing.ResumeLayout()
            Me.toolstripCrm.ResumeLayout()
            Me.ToolBarDash.ResumeLayout()
        End If

    End Sub

    ''' <summary>
    ''' A plain flag backed by _DashboardLoading. Setting it has no side effects in this code.
    ''' </summary>
    Public Property DashboardLoading() As Boolean
        Get
            Return _DashboardLoading
        End Get
        Set(ByVal value As Boolean)
            _DashboardLoading = value
        End Set
    End Property

    ''' <summary>
    ''' Hands the whole mailing list options dialog flow to the options module, passing this form.
    ''' </summary>
    Private Sub mnuMailingListFolders_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMailingListFolders.Click
        Call DbMainModOptions.MailingListOptions(Me)
    End Sub


    ''' <summary>
    ''' Records the closed state in the view settings before redisplaying, because RedisplayAll and
    ''' the routines it calls read settings rather than the button.
    ''' </summary>
    Private Sub btnDashClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDashClose.Click
        On Error Resume Next
        mPBViewSettings.DashboardIsClosed = True
        Call RedisplayAll(True)

    End Sub

    ''' <summary>
    ''' Opening the dashboard is left entirely to the dashboard module.
    ''' </summary>
    Private Sub cmdDashboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDashboard.Click
        Call DbMainModDashboard.ShowDashboard(Me)
    End Sub

    ''' <summary>
    ''' Copies the event arguments into locals before the error trap is set, then passes them to the
    ''' shared deferral routine with index 0. On the timer tick, the index selects which dashboard
    ''' module routine handles the command.
    ''' </summary>
    Private Sub rbWebDashboard0_ExecuteCommand(sender As Object, e As ExecuteCommandEventArgs) Handles rbWebDashboard0.ExecuteCommand
        Dim WebCommand As String = e.WebCommand
        Dim WebEntryID As String = e.WebEntryID
        Dim WebDataID As String = e.WebDataID
        Dim WebParam As String = e.WebParam

        On Error Resume Next
        Call rbWebDashboardExecuteCommand(0, WebCommand, WebEntryID, WebDataID, WebParam)
    End Sub

    ''' <summary>
    ''' Same as the handler above, tagged with index 1.
    ''' </summary>
    Private Sub rbWebDashboard1_ExecuteCommand(sender As Object, e As ExecuteCommandEventArgs) Handles rbWebDashboard1.ExecuteCommand
        Dim WebCommand As String = e.WebCommand
        Dim WebEntryID As String = e.WebEntryID
        Dim WebDataID As String = e.WebDataID
        Dim WebParam As String = e.WebParam

        On Error Resume Next
        Call rbWebDashboardExecuteCommand(1, WebCommand, WebEntryID, WebDataID, WebParam)
    End Sub

    ''' <summary>
    ''' Same as the handler above, tagged with index 2.
    ''' </summary>
    Private Sub rbWebDashboard2_ExecuteCommand(sender As Object, e As ExecuteCommandEventArgs) Handles rbWebDashboard2.ExecuteCommand
        Dim WebCommand As String = e.WebCommand
        Dim WebEntryID As String = e.WebEntryID
        Dim WebDataID As String = e.WebDataID
        Dim WebParam As String = e.WebParam

        On Error Resume Next

        Call rbWebDashboardExecuteCommand(2, WebCommand, WebEntryID, WebDataID, WebParam)
    End Sub

    ''' <summary>
    ''' Defers a web command instead of running it inside the control's event. The arguments are
    ''' stored in form fields and a 1 ms timer is restarted. Only one command can be pending at a
    ''' time. For example, if panel 0 sends a command and panel 2 sends another before the tick, the
    ''' fields hold panel 2's values and only that command runs.
    ''' </summary>
    Private Sub rbWebDashboardExecuteCommand(ByVal Index As Integer, ByVal WebCommand As String, ByVal WebEntryID As String, ByVal WebDataID As String, ByVal WebParam As String)
        On Error Resume Next

        ' Disabling and then re-enabling restarts the interval, so the tick always acts on the
        ' most recently stored command.
        Me.timerWebExecCmd.Enabled = False

        mlWebIndex = Index
        msWebCommand = WebCommand
        msWebEntryID = WebEntryID
        msWebDataID = WebDataID
        msWebParam = WebParam

        Me.timerWebExecCmd.Interval = 1
        Me.timerWebExecCmd.Enabled = True

    End Sub

    ''' <summary>
    ''' Stores the new tab's Tag as the saved panel-1 choice, then reloads the dashboard. If no tab
    ''' is selected, reading Tag fails and the error is skipped. The empty default is then saved and
    ''' the reload still runs.
    ''' </summary>
    Private Sub TabControlDash1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlDash1.SelectedIndexChanged
        On Error Resume Next

        Dim Panel1 As String = ""
        Panel1 = CStr(Me.TabControlDash1.SelectedTab.Tag)
        gPBUserSettings.DashboardPanel1 = Panel1

        ' These flags differ from the panel-2 handler only in which of the last two booleans is
        ' True. The record ID handler passes all False.
        Call DbMainModDashboard.Dashboard_LoadData(Me, False, True, False, "")
    End Sub

    ''' <summary>
    ''' Mirror of the panel-1 handler. It saves the Tag as the panel-2 choice, and an empty value is
    ''' saved the same way when no tab is selected.
    ''' </summary>
    Private Sub TabControlDash2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlDash2.SelectedIndexChanged
        On Error Resume Next
        Dim Panel2 As String = ""

        Panel2 = CStr(Me.TabControlDash2.SelectedTab.Tag)
        gPBUserSettings.DashboardPanel2 = Panel2

        Call DbMainModDashboard.Dashboard_LoadData(Me, False, False, True, "")
    End Sub

    ''' <summary>
    ''' Disables itself first so each stored command runs once. Index 0, 1 and 2 go to the info,
    ''' datasheet and notation routines respectively, and any other index does nothing.
    ''' </summary>
    Private Sub timerWebExecCmd_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerWebExecCmd.Tick
        'Used in handling event sub rbWebDashboard0_ExecuteCommand()
        'Used in handling event sub rbWebDashboard1_ExecuteCommand()
        'Used in handling event sub rbWebDashboard2_ExecuteCommand()

        On Error Resume Next

        Me.timerWebExecCmd.Enabled = False

        Select Case mlWebIndex
            Case 0
                Call DbMainModDashboard.myWebInfo_ExecuteCommand(Me, msWebCommand, msWebEntryID, msWebDataID, msWebParam)
            Case 1
                Call DbMainModDashboard.myWebDatasheet_ExecuteCommand(Me, msWebCommand, msWebEntryID, msWebDataID, msWebParam)
            Case 2
                Call DbMainModDashboard.myWebNotation_ExecuteCommand(Me, msWebCommand, msWebEntryID, msWebDataID, msWebParam)
        End Select
    End Sub

    ''' <summary>
    ''' Runs both for user edits and when timerSetDashboardEntryID writes the box. It reloads only
    ''' while the dashboard panel is visible, and any exception is caught so a failed load does not
    ''' leave the event.
    ''' </summary>
    Private Sub txtDashboardRecordID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDashboardRecordID.TextChanged
        'RECALLED WITH DASHBOARD RECORD ID CHANGES
        Try
            If Me.panelDashboard.Visible = True Then
                Call DbMainModDashboard.Dashboard_LoadData(Me, False, False, False, "")
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing until form setup is done. After that, each resize raises web dashboards 1 and 2
    ''' in the z-order, with 2 ending above 1 because it is brought forward last. Web dashboard 0 is
    ''' left where it is.
    ''' </summary>
    Private Sub panelDashboard_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelDashboard.Resize
        Try
            If mbSetupFormDone = True Then
                Me.rbWebDashboard1.BringToFront()
                Me.rbWebDashboard2.BringToFront()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Never returns Nothing. A Nothing field is turned into an empty string on read, and Nothing
    ''' or empty values are stored as an empty string on write.
    ''' </summary>
    Public Property DashboardLoadedRecordID() As String
        Get
            If msDashboardLoadedRecordID Is Nothing Then msDashboardLoadedRecordID = ""
            Return msDashboardLoadedRecordID
        End Get
        Set(ByVal Value As String)
            If String.IsNullOrEmpty(Value) = True Then
                msDashboardLoadedRecordID = ""
            Else
                msDashboardLoadedRecordID = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Debounces record selection by 100 ms. Each call cancels any pending change, and a new change
    ''' is scheduled only when the ID differs from the loaded one. For example, with A loaded,
    ''' calling B and then A within 100 ms leaves A, because the second call cancels B and schedules
    ''' nothing. VB string comparison treats Nothing as empty, so Nothing against an empty loaded ID
    ''' also schedules nothing.
    ''' </summary>
    Public Sub SetDashboardEntryID(ByVal sEntryID As String)
        Try
            Me.timerSetDashboardEntryID.Enabled = False

            If Me.DashboardLoadedRecordID <> sEntryID Then
                Me.timerSetDashboardEntryID.Interval = 100
                msSetDashboardEntryID = sEntryID
                Me.timerSetDashboardEntryID.Enabled = True
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes the pending ID into the record ID box, whose TextChanged handler performs the reload.
    ''' While a search is running, an empty ID is written instead of the pending one, which clears
    ''' the dashboard record.
    ''' </summary>
    Private Sub timerSetDashboardEntryID_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerSetDashboardEntryID.Tick
        'RECALLED WITH DASHBOARD RECORD ID SELECTION
        Try
            Dim sDashboardRecordID As String = ""
            ' Stopping the timer first makes this a one-shot tick for each scheduled change.
            Me.timerSetDashboardEntryID.Enabled = False
            If mSRDisplay.IsSearching = False Then sDashboardRecordID = msSetDashboardEntryID
            Me.txtDashboardRecordID.Text = sDashboardRecordID

        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' One handler serves both add-contact buttons, and errors from the new-contact flow are
    ''' skipped.
    ''' </summary>
    Private Sub cmdAddNewContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddNewContact2.Click, cmdAddNewContact.Click
        On Error Resume Next
        Call DbMainModContactNewNet.NewContact(Me)
    End Sub

    Private Sub cmdReloadCats_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReloadCats.Click
        Call DbMainModCats.myReloadCats(Me)
    End Sub

    ''' <summary>
    ''' Works as a toggle. It hides the extra search control if it is shown, and otherwise lets the
    ''' search criteria module show it.
    ''' </summary>
    Private Sub cmdShowMoreAdvSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowMoreAdvSearch.Click
        On Error Resume Next
        If Me.ctlMoreAdvSearch.Visible = True Then
            Me.ctlMoreAdvSearch.Visible = False
        Else : Call DbMainModSearchCriteria.myViewAdvSearch(Me, True)
        End If
    End Sub

    ''' <summary>
    ''' Each criterion combo passes its fixed slot index, 0 to 6, to the shared click routine.
    ''' </summary>
    Private Sub cboSC0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSC0.SelectedIndexChanged
        Call DbMainModSearchCriteria.mySCClick(Me, 0)
    End Sub

    Private Sub cboSC1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSC1.SelectedIndexChanged
        Call DbMainModSearchCriteria.mySCClick(Me, 1)
    End Sub

    Private Sub cboSC2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSC2.SelectedIndexChanged
        Call DbMainModSearchCriteria.mySCClick(Me, 2)
    End Sub

    Private Sub cboSC3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSC3.SelectedIndexChanged
        Call DbMainModSearchCriteria.mySCClick(Me, 3)
    End Sub

    Private Sub cboSC4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSC4.SelectedIndexChanged
        Call DbMainModSearchCriteria.mySCClick(Me, 4)
    End Sub

    Private Sub cboSC5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSC5.SelectedIndexChanged
        Call DbMainModSearchCriteria.mySCClick(Me, 5)
    End Sub

    Private Sub cboSC6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSC6.SelectedIndexChanged
        Call DbMainModSearchCriteria.mySCClick(Me, 6)
    End Sub

    ''' <summary>
    ''' Acts only when the checkbox and the saved setting disagree, so setting the checkbox in code
    ''' to match the setting does not redraw the search area again. Focus returns to the first
    ''' criterion combo in every case.
    ''' </summary>
    Private Sub chkAdvSearch_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAdvSearch.CheckStateChanged
        On Error Resume Next
        If Me.chkAdvSearch.Checked = True Then
            If gPBUserSettings.AdvSearch = False Then
                gPBUserSettings.AdvSearch = True
                Call DbMainModSearchCriteria.myViewAdvSearch(Me, True)
            End If
        Else
            If gPBUserSettings.AdvSearch = True Then
                gPBUserSettings.AdvSearch = False
                Call DbMainModSearchCriteria.myViewAdvSearch(Me, True)
            End If
        End If
        Me.rbComboSC0.Focus()
    End Sub

    ''' <summary>
    ''' Changes the saved mode first. RedisplayAll then reads it to swap the simple and extended
    ''' controls.
    ''' </summary>
    Private Sub cmdSearchLess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearchLess.Click
        On Error Resume Next
        mPBViewSettings.SetMainScreenMode_Simple()
        Call RedisplayAll(True)
    End Sub

    ''' <summary>
    ''' Same flow as the simple-mode button, switching to extended mode.
    ''' </summary>
    Private Sub cmdSearchMore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearchMore.Click
        On Error Resume Next
        mPBViewSettings.SetMainScreenMode_Extended()
        Call RedisplayAll(True)
    End Sub

    ''' <summary>
    ''' Clicking a search context option moves focus back to the first criterion combo, so typing
    ''' can continue there.
    ''' </summary>
    Private Sub optSearchContext0_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles optSearchContext0.MouseUp
        On Error Resume Next
        Me.rbComboSC0.Focus()
    End Sub

    Private Sub optSearchContext1_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles optSearchContext1.MouseUp
        On Error Resume Next
        Me.rbComboSC0.Focus()
    End Sub

    Private Sub optSearchContext2_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles optSearchContext2.MouseUp
        On Error Resume Next
        Me.rbComboSC0.Focus()
    End Sub

    ''' <summary>
    ''' Restoring or clearing the criteria is decided inside the search criteria module.
    ''' </summary>
    Private Sub cmdRestoreSC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRestoreSC.Click
        Call DbMainModSearchCriteria.myRestoreOrClearSC(Me)
    End Sub


    ''' <summary>
    ''' Each criterion label opens the preference routine for its own slot, 0 to 5.
    ''' </summary>
    Private Sub SCLab0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SCLab0.Click
        Call DbMainModSearchCriteria.myPrefSearchCriteria(Me, 0)
    End Sub

    Private Sub SCLab1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SCLab1.Click
        Call DbMainModSearchCriteria.myPrefSearchCriteria(Me, 1)
    End Sub

    Private Sub SCLab2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SCLab2.Click
        Call DbMainModSearchCriteria.myPrefSearchCriteria(Me, 2)
    End Sub

    Private Sub SCLab3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SCLab3.Click
        Call DbMainModSearchCriteria.myPrefSearchCriteria(Me, 3)
    End Sub

    Private Sub SCLab4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SCLab4.Click
        Call DbMainModSearchCriteria.myPrefSearchCriteria(Me, 4)
    End Sub

    Private Sub SCLab5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SCLab5.Click
        Call DbMainModSearchCriteria.myPrefSearchCriteria(Me, 5)
    End Sub

End Class
End Namespace
