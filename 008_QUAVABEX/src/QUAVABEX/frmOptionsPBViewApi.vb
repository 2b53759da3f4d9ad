' Shows and edits a set of view options: folder tabs, the Marketing, Crm and Dashboard toolbars
' and their items, dashboard panel tabs, search mode and touch screen. A caller must call
' SetupForm first. It checks and keeps the settings object, the default settings and the three
' tool strips, then fills every control through mySetupForm. Saving builds a fresh settings object
' from the controls, copies each value into the caller's object and sets IsSaved only when a value
' differs. Restoring defaults refills the controls from the default object, and the caller's
' object changes only on a later save, while flags in gFeatureStatus hide some controls and the
' Marketing tab.
Namespace QUAVABEX
Public Class frmOptionsPBViewApi

    ''' <summary>
    ''' The caller's own settings object, held by reference. mySave writes accepted values straight
    ''' into it, so the caller sees the new values after the form closes.
    ''' </summary>
    Private mSettings As DorvaZa.Options.PBViewSettingsEx
    ''' <summary>
    ''' Only read by btnDefault to refill the controls; nothing here writes to it.
    ''' </summary>
    Private mDefaultSettings As DorvaZa.Options.PBViewSettingsEx
    ''' <summary>
    ''' Names of toolbar items to leave out of the lists, matched with String.Contains: an item is
    ''' skipped when its Name occurs anywhere in this string. For example, an item named "Export" is
    ''' skipped when the string is "ExportCsv;Print".
    ''' </summary>
    Private msAddinRequired As String
    ''' <summary>
    ''' The three tool strips are only read. Their items are the source of the list view rows, and
    ''' their Names become the keys that are stored as hidden buttons.
    ''' </summary>
    Private mMarketing As ToolStrip
    Private mCrm As ToolStrip
    Private mDashboard As ToolStrip
    ''' <summary>
    ''' Reset to an empty string at the start of each operation and filled with a message whenever a
    ''' negative code is returned.
    ''' </summary>
    Private msErrorDescription As String
    ''' <summary>
    ''' True only after a save that changed at least one value. Cancel, a failed restore of defaults
    ''' and every SetupForm call reset it to False.
    ''' </summary>
    Private mbIsSaved As Boolean
    ''' <summary>
    ''' Guards a one-time move of the Import and All checkboxes. mySetupForm runs again when
    ''' defaults are restored and would otherwise move them a second time.
    ''' </summary>
    Private mbIsFolderLayoutShifted As Boolean

#Region " Public Properties "


    ''' <summary>
    ''' Holds the text that goes with the last nonzero code from SetupForm or a save.
    ''' </summary>
    Public ReadOnly Property ErrorDescription As String
        Get
            Return Me.msErrorDescription
        End Get
    End Property

    ''' <summary>
    ''' Lets the caller tell, after the form closes, whether mSettings now holds different values.
    ''' </summary>
    Public ReadOnly Property IsSaved As Boolean
        Get
            Return Me.mbIsSaved
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Errors from the assignment are suppressed, so none of these tab selectors raises an error to
    ''' the caller. The Marketing page may already have been removed from TabControl1 by
    ''' mySetupForm.
    ''' </summary>
    Public Sub SelectTab_Folders()
        On Error Resume Next
        Me.TabControl1.SelectedTab = Me.TabPageFolders
    End Sub
    Public Sub SelectTab_Marketing()
        On Error Resume Next
        Me.TabControl1.SelectedTab = Me.TabPageMarketing
    End Sub
    Public Sub SelectTab_Crm()
        On Error Resume Next
        Me.TabControl1.SelectedTab = Me.TabPageCrm
    End Sub
    Public Sub SelectTab_Dashboard()
        On Error Resume Next
        Me.TabControl1.SelectedTab = Me.TabPageDashboard
    End Sub
    Public Sub SelectTab_Other()
        On Error Resume Next
        Me.TabControl1.SelectedTab = Me.TabPageOther
    End Sub


    ''' <summary>
    ''' Returns 0 on success. Codes -813 to -817 name the first argument that is Nothing, in the
    ''' order checked: the tool strips, then the settings, then the defaults. -211 means an
    ''' exception, and ErrorDescription holds the message. Only sAddinRequired may be Nothing.
    ''' </summary>
    Public Function SetupForm(ByVal uSettings As DorvaZa.Options.PBViewSettingsEx,
                              ByVal uDefaultSettings As DorvaZa.Options.PBViewSettingsEx,
                              ByVal sAddinRequired As String,
                              ByVal tsMarketing As ToolStrip,
                              ByVal tsCrm As ToolStrip,
                              ByVal tsDashboard As ToolStrip) As Integer
        Try

            Me.msErrorDescription = ""
            ' Cleared here so that a form set up but never saved reports no change.
            Me.mbIsSaved = False
            Me.Icon = My.Resources.ico101

            ' If any check fails, nothing is stored, and the controls are not filled.
            If tsMarketing Is Nothing Then
                SetupForm = -813
                Me.msErrorDescription = "Unable to setup the form. Marketing Tool Strip object is not set."
            ElseIf tsCrm Is Nothing Then
                SetupForm = -814
                Me.msErrorDescription = "Unable to setup the form. CRM Tool Strip object is not set."
            ElseIf tsDashboard Is Nothing Then
                SetupForm = -815
                Me.msErrorDescription = "Unable to setup the form. Dashboard Tool Strip object is not set."
            ElseIf uSettings Is Nothing Then
                SetupForm = -816
                Me.msErrorDescription = "Unable to setup the form. PBView Settings object is not set."
            ElseIf uDefaultSettings Is Nothing Then
                SetupForm = -817
                Me.msErrorDescription = "Unable to setup the form. PBView Default Settings object is not set."

            Else
                Me.mMarketing = tsMarketing
                Me.mCrm = tsCrm
                Me.mDashboard = tsDashboard
                Me.mSettings = uSettings
                Me.mDefaultSettings = uDefaultSettings
                Me.msAddinRequired = sAddinRequired
            End If

            ' SetupForm still holds 0, the default return value of a VB function, only when every
            ' check passed. A validation code therefore skips filling the controls.
            If SetupForm = 0 Then SetupForm = mySetupForm(Me.mSettings)

        Catch ex As Exception
            SetupForm = -211
            Me.msErrorDescription = "Unable to setup form: " & ex.ToString

        End Try

    End Function

    ''' <summary>
    ''' Fills every control from the given settings and returns 0 or -211. It serves both the first
    ''' load and a restore of defaults. It reads the tool strips stored by SetupForm, so it cannot
    ''' run usefully before that.
    ''' </summary>
    Private Function mySetupForm(ByVal uSettings As DorvaZa.Options.PBViewSettingsEx) As Integer
        Dim siImageNumber As Int32
        Try

            Me.msErrorDescription = ""

            ' Converted to an empty string so the Contains lookups below do not fail on Nothing.
            If Me.msAddinRequired Is Nothing Then Me.msAddinRequired = ""


            ' Clearing first keeps a second call, made when defaults are restored, from
            ' duplicating rows or image keys.
            Me.ImageList1.Images.Clear()
            Me.lvwMarketing.Items.Clear()
            Me.lvwCrm.Items.Clear()
            Me.lvwDashboard.Items.Clear()

            Me.chkHideFoldersArea.Checked = uSettings.HideFoldersArea
            ' Each checkbox shows the opposite of the stored hide flag: checked means the tab is
            ' shown.
            Me.chkShowFolderMarketing.Checked = Not uSettings.IsHideFoldersTabs(uSettings.FoldersTab_Marketing)
            Me.chkShowFolderSentEmails.Checked = Not uSettings.IsHideFoldersTabs(uSettings.FoldersTab_SentEmails)
            Me.chkShowFolderByGroups.Checked = Not uSettings.IsHideFoldersTabs(uSettings.FoldersTab_ByGroups)
            Me.chkShowFolderImport.Checked = Not uSettings.IsHideFoldersTabs(uSettings.FoldersTab_Import)
            Me.chkShowFolderAllPB.Checked = Not uSettings.IsHideFoldersTabs(uSettings.FoldersTab_AllPB)

            ' The hidden checkboxes keep the value just loaded, so mySave stores the same hidden
            ' state back for those tabs.
            If gFeatureStatus.IsDisableEmailMarketingUser Then
                ' Three times the gap between the Marketing and Sent Emails checkboxes, the space
                ' left by the three hidden ones. For example, Tops of 20 and 45 give (20 - 45) * 3
                ' = -75, which moves Import and All up by 75.
                Dim siHeight As Int32 = (chkShowFolderMarketing.Top - chkShowFolderSentEmails.Top) * 3
                chkShowFolderMarketing.Visible = False
                chkShowFolderSentEmails.Visible = False
                chkShowFolderByGroups.Visible = False
                If Not Me.mbIsFolderLayoutShifted Then
                    chkShowFolderImport.Top += siHeight
                    chkShowFolderAllPB.Top += siHeight
                    Me.mbIsFolderLayoutShifted = True
                End If
            End If

            ' When the feature is off, the Marketing list stays empty and the tab is dropped.
            ' mySave also skips the marketing values, so the stored ones are kept.
            If gFeatureStatus.IsDisableEmailMarketingUser Then
                Me.TabControl1.TabPages.Remove(Me.TabPageMarketing)
            Else
                Me.chkShowMarketingToolbar.Checked = Not uSettings.HideMarketingToolBar
                Dim vRaw As Object
                Dim tsb As ToolStripButton
                Dim tss As ToolStripSeparator
                Dim tsl As ToolStripLabel
                ' siImageNumber keeps counting across all three tool strips and for every item,
                ' skipped or not, so each key in the shared ImageList1 is unique. For example,
                ' with four Marketing items the first Crm item gets key "5".
                For Each vRaw In Me.mMarketing.Items
                    siImageNumber += 1
                    If TypeOf vRaw Is ToolStripButton Then
                        tsb = vRaw
                        ' An empty branch means the item is left out of the list entirely, so
                        ' mySave cannot add it to the hidden names.
                        If Me.msAddinRequired.Contains(tsb.Name) Then 'skip
                        Else
                            ImageList1.Images.Add(siImageNumber.ToString, tsb.Image)
                            ' The row key is the tool item's Name, which mySave records when the
                            ' row is unchecked. The row text comes from Tag, so a button without a
                            ' Tag throws here and the setup returns -211.
                            Me.lvwMarketing.Items.Add(tsb.Name, tsb.Tag.ToString, siImageNumber.ToString).Checked = Not uSettings.IsHideMarketingButton(tsb.Name)
                        End If
                    ElseIf TypeOf vRaw Is ToolStripSeparator Then
                        tss = vRaw
                        If Me.msAddinRequired.Contains(tss.Name) Then 'skip
                        Else
                            ' Separators and labels add no image, so their image key points to no
                            ' entry in ImageList1. They can still be hidden by unchecking them.
                            Me.lvwMarketing.Items.Add(tss.Name, "(separator)", siImageNumber.ToString).Checked = Not uSettings.IsHideMarketingButton(tss.Name)
                        End If
                    ElseIf TypeOf vRaw Is ToolStripLabel Then
                        tsl = vRaw
                        If Me.msAddinRequired.Contains(tsl.Name) Then 'skip
                        Else
                            Me.lvwMarketing.Items.Add(tsl.Name, tsl.Text & " (label)", siImageNumber.ToString).Checked = Not uSettings.IsHideMarketingButton(tsl.Name)
                        End If
                    End If
                Next
            End If


            ' The Crm list is filled whatever the feature flags say, unlike the Marketing list.
            Me.chkShowCrmToolbar.Checked = Not uSettings.HideCrmToolBar
            Dim vRawCrm As Object
            Dim tsbCrm As ToolStripButton
            Dim tssCrm As ToolStripSeparator
            Dim tslCrm As ToolStripLabel
            For Each vRawCrm In Me.mCrm.Items
                siImageNumber += 1
                If TypeOf vRawCrm Is ToolStripButton Then
                    tsbCrm = vRawCrm
                    If Me.msAddinRequired.Contains(tsbCrm.Name) Then 'skip
                    Else
                        Me.ImageList1.Images.Add(siImageNumber.ToString, tsbCrm.Image)
                        ' Uses the same rule as Marketing: the row text comes from Tag, and
                        ' unchecked rows are stored by Name.
                        Me.lvwCrm.Items.Add(tsbCrm.Name, tsbCrm.Tag.ToString, siImageNumber.ToString).Checked = Not uSettings.IsHideCrmButton(tsbCrm.Name)
                    End If
                ElseIf TypeOf vRawCrm Is ToolStripSeparator Then
                    tssCrm = vRawCrm
                    If Me.msAddinRequired.Contains(tssCrm.Name) Then 'skip
                    Else
                        Me.lvwCrm.Items.Add(tssCrm.Name, "(separator)", siImageNumber.ToString).Checked = Not uSettings.IsHideCrmButton(tssCrm.Name)
                    End If
                ElseIf TypeOf vRawCrm Is ToolStripLabel Then
                    tslCrm = vRawCrm
                    If Me.msAddinRequired.Contains(tslCrm.Name) Then 'skip
                    Else
                        Me.lvwCrm.Items.Add(tslCrm.Name, tslCrm.Text & " (label)", siImageNumber.ToString).Checked = Not uSettings.IsHideCrmButton(tslCrm.Name)
                    End If
                End If
            Next


            ' Not inverted, unlike the toolbar checkboxes: checked means the dashboard is closed.
            Me.chkCloseDashboard.Checked = uSettings.DashboardIsClosed

            Me.chkShowDashboardToolbar.Checked = Not uSettings.HideDashboardToolBar
            Dim vRawDash As Object
            Dim tsbDash As ToolStripButton
            Dim tssDash As ToolStripSeparator
            Dim tslDash As ToolStripLabel
            For Each vRawDash In Me.mDashboard.Items
                siImageNumber += 1
                If TypeOf vRawDash Is ToolStripButton Then
                    tsbDash = vRawDash
                    If Me.msAddinRequired.Contains(tsbDash.Name) Then 'skip
                    Else
                        Me.ImageList1.Images.Add(siImageNumber.ToString, tsbDash.Image)
                        ' Dashboard button rows take their text from Text, not Tag, so these
                        ' buttons need no Tag.
                        Me.lvwDashboard.Items.Add(tsbDash.Name, tsbDash.Text, siImageNumber.ToString).Checked = Not uSettings.IsHideDashboardButton(tsbDash.Name)
                    End If
                ElseIf TypeOf vRawDash Is ToolStripSeparator Then
                    tssDash = vRawDash
                    If Me.msAddinRequired.Contains(tssDash.Name) Then 'skip
                    Else
                        Me.lvwDashboard.Items.Add(tssDash.Name, "(separator)", siImageNumber.ToString).Checked = Not uSettings.IsHideDashboardButton(tssDash.Name)
                    End If
                ElseIf TypeOf vRawDash Is ToolStripLabel Then
                    tslDash = vRawDash
                    If Me.msAddinRequired.Contains(tslDash.Name) Then 'skip
                    Else
                        Me.lvwDashboard.Items.Add(tslDash.Name, tslDash.Text & " (label)", siImageNumber.ToString).Checked = Not uSettings.IsHideDashboardButton(tslDash.Name)
                    End If
                End If
            Next

            ' Each panel checkbox gets its stored value before the feature flags below hide it, so
            ' a hidden panel keeps its stored state when saved.
            Me.chkDashPanelMailingLists.Checked = Not uSettings.IsHideDashboardPanel1Tab(uSettings.DashboardPanel1Tab_MailingLists)
            Me.chkDashPanelMarketing.Checked = Not uSettings.IsHideDashboardPanel1Tab(uSettings.DashboardPanel1Tab_Marketing)
            Me.chkDashPanelCategories.Checked = Not uSettings.IsHideDashboardPanel1Tab(uSettings.DashboardPanel1Tab_Categories)
            Me.chkDashPanelDatasheet.Checked = Not uSettings.IsHideDashboardPanel1Tab(uSettings.DashboardPanel1Tab_DataSheet)
            Me.chkDashPanelReferrals.Checked = Not uSettings.IsHideDashboardPanel1Tab(uSettings.DashboardPanel1Tab_Referrals)

            If gFeatureStatus.IsDisableEmailMarketingUser Then Me.chkDashPanelMarketing.Visible = False
            If gFeatureStatus.IsDisableMailingLists Then Me.chkDashPanelMailingLists.Visible = False
            If gFeatureStatus.IsDisableDataSheet Then Me.chkDashPanelDatasheet.Visible = False
            If gFeatureStatus.IsDisableReferralLink Then Me.chkDashPanelReferrals.Visible = False

            Me.chkDashPanelMyNotes.Checked = Not uSettings.IsHideDashboardPanel2Tab(uSettings.DashboardPanel2Tab_MyNotes)
            Me.chkDashPanelSentEmails.Checked = Not uSettings.IsHideDashboardPanel2Tab(uSettings.DashboardPanel2Tab_SentEmails)
            Me.chkDashPanelCalendar.Checked = Not uSettings.IsHideDashboardPanel2Tab(uSettings.DashboardPanel2Tab_Calendar)
            Me.chkDashPanelFields.Checked = Not uSettings.IsHideDashboardPanel2Tab(uSettings.DashboardPanel2Tab_Fields)
            Me.chkDashPanelLog.Checked = Not uSettings.IsHideDashboardPanel2Tab(uSettings.DashboardPanel2Tab_Log)
            Me.chkDashPanelLinks.Checked = Not uSettings.IsHideDashboardPanel2Tab(uSettings.DashboardPanel2Tab_Links)
            Me.chkDashPanelDocLinks.Checked = Not uSettings.IsHideDashboardPanel2Tab(uSettings.DashboardPanel2Tab_DocLinks)
            Me.chkDashPanelBackground.Checked = Not uSettings.IsHideDashboardPanel2Tab(uSettings.DashboardPanel2Tab_Background)

            If gFeatureStatus.IsDisableEmailMarketingUser Then Me.chkDashPanelSentEmails.Visible = False
            If gFeatureStatus.IsCalContactDisabled Then Me.chkDashPanelCalendar.Visible = False
            If gFeatureStatus.IsDisableContactLog Then Me.chkDashPanelLog.Visible = False
            If gFeatureStatus.IsDisableContactLink Then Me.chkDashPanelLinks.Visible = False
            If gFeatureStatus.IsDisableDocLink Then Me.chkDashPanelDocLinks.Visible = False
            If gFeatureStatus.IsDisableIntels Then Me.chkDashPanelBackground.Visible = False


            ' A checked box means simple mode; unchecked is saved back as extended mode.
            Me.chkSearchModeIsSimple.Checked = uSettings.IsMainScreenMode_Simple()
            Me.chkTouchScreenIsOn.Checked = uSettings.TouchScreenIsOn


        Catch ex As Exception
            ' The controls may be only partly filled at this point, since the fill stops at the
            ' first exception.
            mySetupForm = -211
            Me.msErrorDescription = "Unable to setup form: " & ex.ToString

        End Try

    End Function


    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Closing without saving leaves the caller's settings untouched, because only mySave
        ' writes to them.
        Me.mbIsSaved = False
        Me.Close()
    End Sub


    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' On failure the form stays open and the message is shown, so the user can retry or
        ' cancel.
        If Me.mySave() = 0 Then
            Me.Close()
        Else
            oaMsgBox(Me, Me.msErrorDescription, "")
        End If
    End Sub


    ''' <summary>
    ''' Returns 0 or -211. It builds a fresh settings object from the controls, then copies each
    ''' value into mSettings. An exception while reading the controls therefore leaves mSettings
    ''' unchanged.
    ''' </summary>
    Private Function mySave() As Integer
        Try


            Me.msErrorDescription = ""
            Me.mbIsSaved = False

            Dim uSettings As New DorvaZa.Options.PBViewSettingsEx
            uSettings.HideFoldersArea = Me.chkHideFoldersArea.Checked
            ' Each hide list is cleared and then refilled with only the items whose checkbox or
            ' row is unchecked.
            uSettings.HideFoldersTabs_Clear()
            If Not Me.chkShowFolderAllPB.Checked Then uSettings.HideFoldersTabs_Add(uSettings.FoldersTab_AllPB)
            If Not Me.chkShowFolderMarketing.Checked Then uSettings.HideFoldersTabs_Add(uSettings.FoldersTab_Marketing)
            If Not Me.chkShowFolderSentEmails.Checked Then uSettings.HideFoldersTabs_Add(uSettings.FoldersTab_SentEmails)
            If Not Me.chkShowFolderByGroups.Checked Then uSettings.HideFoldersTabs_Add(uSettings.FoldersTab_ByGroups)
            If Not Me.chkShowFolderImport.Checked Then uSettings.HideFoldersTabs_Add(uSettings.FoldersTab_Import)

            ' Marketing values are read only when the Marketing tab exists; otherwise this
            ' object's marketing fields are never used.
            If gFeatureStatus.IsDisableEmailMarketingUser = False Then
                uSettings.HideMarketingToolBar = Not Me.chkShowMarketingToolbar.Checked
                uSettings.HideMarketingButtons_Clear()
                Dim vRaw As Object
                Dim lvi As ListViewItem
                ' Each row's Name is the tool item Name set in mySetupForm, so the stored list
                ' holds tool item names.
                For Each vRaw In Me.lvwMarketing.Items
                    lvi = vRaw
                    If lvi.Checked = False Then uSettings.HideMarketingButtons_Add(lvi.Name)
                Next
            End If


            uSettings.HideCrmToolBar = Not Me.chkShowCrmToolbar.Checked
            uSettings.HideCrmButtons_Clear()
            Dim vRawCrm As Object
            Dim lviCrm As ListViewItem
            For Each vRawCrm In Me.lvwCrm.Items
                lviCrm = vRawCrm
                If lviCrm.Checked = False Then uSettings.HideCrmButtons_Add(lviCrm.Name)
            Next

            ' Stored as checked, not inverted, matching how mySetupForm loaded it.
            uSettings.DashboardIsClosed = Me.chkCloseDashboard.Checked

            uSettings.HideDashboardToolBar = Not Me.chkShowDashboardToolbar.Checked
            uSettings.HideDashboardButtons_Clear()
            Dim vRawDash As Object
            Dim lviDash As ListViewItem
            For Each vRawDash In Me.lvwDashboard.Items
                lviDash = vRawDash
                If lviDash.Checked = False Then uSettings.HideDashboardButtons_Add(lviDash.Name)
            Next

            uSettings.HideDashboardPanel1Tabs_Clear()
            If Not Me.chkDashPanelMailingLists.Checked Then uSettings.HideDashboardPanel1Tabs_Add(uSettings.DashboardPanel1Tab_MailingLists)
            If Not Me.chkDashPanelMarketing.Checked Then uSettings.HideDashboardPanel1Tabs_Add(uSettings.DashboardPanel1Tab_Marketing)
            If Not Me.chkDashPanelCategories.Checked Then uSettings.HideDashboardPanel1Tabs_Add(uSettings.DashboardPanel1Tab_Categories)
            If Not Me.chkDashPanelDatasheet.Checked Then uSettings.HideDashboardPanel1Tabs_Add(uSettings.DashboardPanel1Tab_DataSheet)
            If Not Me.chkDashPanelReferrals.Checked Then uSettings.HideDashboardPanel1Tabs_Add(uSettings.DashboardPanel1Tab_Referrals)

            uSettings.HideDashboardPanel2Tabs_Clear()
            If Not Me.chkDashPanelMyNotes.Checked Then uSettings.HideDashboardPanel2Tabs_Add(uSettings.DashboardPanel2Tab_MyNotes)
            If Not Me.chkDashPanelSentEmails.Checked Then uSettings.HideDashboardPanel2Tabs_Add(uSettings.DashboardPanel2Tab_SentEmails)
            If Not Me.chkDashPanelCalendar.Checked Then uSettings.HideDashboardPanel2Tabs_Add(uSettings.DashboardPanel2Tab_Calendar)
            If Not Me.chkDashPanelFields.Checked Then uSettings.HideDashboardPanel2Tabs_Add(uSettings.DashboardPanel2Tab_Fields)
            If Not Me.chkDashPanelLog.Checked Then uSettings.HideDashboardPanel2Tabs_Add(uSettings.DashboardPanel2Tab_Log)
            If Not Me.chkDashPanelLinks.Checked Then uSettings.HideDashboardPanel2Tabs_Add(uSettings.DashboardPanel2Tab_Links)
            If Not Me.chkDashPanelDocLinks.Checked Then uSettings.HideDashboardPanel2Tabs_Add(uSettings.DashboardPanel2Tab_DocLinks)
            If Not Me.chkDashPanelBackground.Checked Then uSettings.HideDashboardPanel2Tabs_Add(uSettings.DashboardPanel2Tab_Background)

            ' The mode is set through methods rather than a property. The copy step below then
            ' compares MainScreenMode.
            If Me.chkSearchModeIsSimple.Checked = True Then
                uSettings.SetMainScreenMode_Simple()
            Else
                uSettings.SetMainScreenMode_Extended()
            End If
            uSettings.TouchScreenIsOn = Me.chkTouchScreenIsOn.Checked

            ' Reached only when nothing has thrown, with the return value still 0, so the copy
            ' into mSettings always runs here.
            If mySave = 0 Then
                Dim bIsChanged As Boolean

                ' Each pair compares before it copies. bIsChanged turns True at the first
                ' difference, and OrElse then skips later comparisons, but every copy still runs.
                bIsChanged = (bIsChanged OrElse Me.mSettings.HideFoldersArea <> uSettings.HideFoldersArea)
                Me.mSettings.HideFoldersArea = uSettings.HideFoldersArea
                bIsChanged = (bIsChanged OrElse Me.mSettings.HideFoldersArea <> uSettings.HideFoldersArea)
                Me.mSettings.HideFoldersArea = uSettings.HideFoldersArea
                bIsChanged = (bIsChanged OrElse Me.mSettings.HideFoldersTabs <> uSettings.HideFoldersTabs)
                Me.mSettings.HideFoldersTabs = uSettings.HideFoldersTabs

                ' Marketing values are copied only when the feature is on, matching the build
                ' step, so the caller's stored marketing values survive otherwise.
                If gFeatureStatus.IsDisableEmailMarketingUser = False Then
                    bIsChanged = (bIsChanged OrElse Me.mSettings.HideMarketingToolBar <> uSettings.HideMarketingToolBar)
                    Me.mSettings.HideMarketingToolBar = uSettings.HideMarketingToolBar
                    bIsChanged = (bIsChanged OrElse Me.mSettings.HideMarketingButtons <> uSettings.HideMarketingButtons)
                    Me.mSettings.HideMarketingButtons = uSettings.HideMarketingButtons
                End If

                bIsChanged = (bIsChanged OrElse Me.mSettings.HideCrmToolBar <> uSettings.HideCrmToolBar)
                Me.mSettings.HideCrmToolBar = uSettings.HideCrmToolBar
                bIsChanged = (bIsChanged OrElse Me.mSettings.HideCrmButtons <> uSettings.HideCrmButtons)
                Me.mSettings.HideCrmButtons = uSettings.HideCrmButtons

                bIsChanged = (bIsChanged OrElse Me.mSettings.DashboardIsClosed <> uSettings.DashboardIsClosed)
                Me.mSettings.DashboardIsClosed = uSettings.DashboardIsClosed
                bIsChanged = (bIsChanged OrElse Me.mSettings.HideDashboardToolBar <> uSettings.HideDashboardToolBar)
                Me.mSettings.HideDashboardToolBar = uSettings.HideDashboardToolBar
                bIsChanged = (bIsChanged OrElse Me.mSettings.HideDashboardButtons <> uSettings.HideDashboardButtons)
                Me.mSettings.HideDashboardButtons = uSettings.HideDashboardButtons
                bIsChanged = (bIsChanged OrElse Me.mSettings.HideDashboardPanel1Tabs <> uSettings.HideDashboardPanel1Tabs)
                Me.mSettings.HideDashboardPanel1Tabs = uSettings.HideDashboardPanel1Tabs
                bIsChanged = (bIsChanged OrElse Me.mSettings.HideDashboardPanel2Tabs <> uSettings.HideDashboardPanel2Tabs)
                Me.mSettings.HideDashboardPanel2Tabs = uSettings.HideDashboardPanel2Tabs

                bIsChanged = (bIsChanged OrElse Me.mSettings.MainScreenMode <> uSettings.MainScreenMode)
                Me.mSettings.MainScreenMode = uSettings.MainScreenMode
                bIsChanged = (bIsChanged OrElse Me.mSettings.TouchScreenIsOn <> uSettings.TouchScreenIsOn)
                Me.mSettings.TouchScreenIsOn = uSettings.TouchScreenIsOn

                ' If every compared value was equal, IsSaved stays False even though the save
                ' succeeded.
                Me.mbIsSaved = bIsChanged
            End If


        Catch ex As Exception
            ' A failure during the copy can leave mSettings partly updated.
            mySave = -211
            Me.msErrorDescription = "Unable to save the settings: " & ex.ToString

        End Try

    End Function


    ''' <summary>
    ''' Restoring only refills the controls. mSettings changes only if the user then saves, and the
    ''' save compares the restored values against the current mSettings.
    ''' </summary>
    Private Sub btnDefault_Click(sender As Object, e As EventArgs) Handles btnDefault.Click
        Try

            ' Answering No returns without touching the controls.
            If oaMsgBoxYesNo(Me, "Restore the settings to the defaults?" & System.Environment.NewLine & "(You don't have to save the restored values.)", "", False, False) = False Then Exit Sub

            ' On failure the form closes with IsSaved False, since the controls may be only partly
            ' refilled.
            If mySetupForm(Me.mDefaultSettings) <> 0 Then
                Me.mbIsSaved = False
                oaMsgBox(Me, Me.msErrorDescription, "")
                Me.Close()
            End If

        Catch ex As Exception
            ' Exceptions raised outside mySetupForm, for example by the prompt itself, are shown
            ' here, and the form stays open.
            oaMsgBox(Me, ex.ToString, "")

        End Try

    End Sub

End Class
End Namespace
