' Drives contact searches from the main form's search tabs: folders, campaigns, campaign groups,
' websites, import folders and an all-PB tree. Loaders fetch a list or reuse the one cached on the
' form and pass it to a helper that fills the tab's tree and combo. Pickers show a console dialog
' and reload when the choice changes. Node handlers store the picked scope on mainform.SRDisplay
' and, per the auto-search setting, run a last-name search. SearchAtoZTab then reruns a search in
' the stored scope with the letter from TabPic0. Failures surface through ErrorDescription with
' integer codes, or through the status bar.
Namespace QUAVABEX
Module DbMainModSearchTabs

    ''' <summary>
    ''' Runs a search for the A-to-Z prefix in whichever search tab is showing: a left click
    ''' searches by last name, any other click by company. The tab is classified first, then its
    ''' scope is checked and copied into SRDisplay, then the folder view may ask for confirmation,
    ''' and only then is the search dispatched. Folder view is the fallback for any tab page not
    ''' matched below, so a newly added tab page would be handled as a folder tab.
    ''' </summary>
    Public Sub SearchAtoZTab(mainform As DbmainFrm, bIsLeftMouse As Boolean)
        ' The prefix is a single letter, "#" or "*", as produced by mySelectedAtoZTab.
        Dim sSearchOnPrefix As String = mySelectedAtoZTab(mainform)

        ' bSearchIsValid gates the search. bNoSearchValid only leads to a message, and only in
        ' folder view, so in the other views an invalid scope simply results in nothing happening.
        Dim bSearchIsValid As Boolean = False
        Dim bNoSearchValid As Boolean = False
        Dim bFolderView As Boolean = False
        Dim bCampaignView As Boolean = False
        Dim bCampaignGroupView As Boolean = False
        Dim bWebsiteView As Boolean = False
        Dim bImportFolderView As Boolean = False
        Dim bAllPBView As Boolean = False

        ' Tab pages are compared by reference against the form's own page fields.
        If mainform.TabControlFolders.SelectedTab Is mainform.TabPageSearchCampaigns Then
            bCampaignView = True
        ElseIf mainform.TabControlFolders.SelectedTab Is mainform.TabPageSearchCampaignGroups Then
            bCampaignGroupView = True
        ElseIf mainform.TabControlFolders.SelectedTab Is mainform.TabPageSearchWebsites Then
            bWebsiteView = True
        ElseIf mainform.TabControlFolders.SelectedTab Is mainform.TabPageSearchImportFolders Then
            bImportFolderView = True
        ElseIf mainform.TabControlFolders.SelectedTab Is mainform.TabPageSearchAllPB Then
            bAllPBView = True
        Else
            bFolderView = True
        End If

        If bCampaignView Then

            ' The campaign must still be in the cached list and a node (the activity) must be
            ' selected. The scope is then built from the combo item and the node: item text X and
            ' node text Y give the name "X: Y", and the node's Name is stored as the activity key.
            If Not (mainform.cboCampaigns.SelectedItem Is Nothing) AndAlso (mainform.mCampaignListAccessView IsNot Nothing) Then
                Dim sID As String = DirectCast(mainform.cboCampaigns.SelectedItem, AccListBoxItem).ItemKey
                If ApiECampaignList.IsCampaignIDFound(mainform.mCampaignListAccessView, sID) Then
                    If mainform.tvCampaigns.SelectedNode IsNot Nothing Then
                        mainform.SRDisplay.SearchOnCampaignID = sID
                        mainform.SRDisplay.SearchOnCampaignName = DirectCast(mainform.cboCampaigns.SelectedItem, AccListBoxItem).ItemString & ": " & mainform.tvCampaigns.SelectedNode.Text
                        mainform.SRDisplay.SearchOnCampaignActivity = mainform.tvCampaigns.SelectedNode.Name
                        bSearchIsValid = True
                    End If
                End If
            End If

            ' A failed check above leaves the earlier campaign scope in SRDisplay untouched and
            ' skips the search.
            bNoSearchValid = (bSearchIsValid = False)

        ElseIf bCampaignGroupView Then

            ' These are the same checks as in the campaign branch, made against the campaign-group
            ' list, combo and tree.
            If Not (mainform.cboCampaignGroups.SelectedItem Is Nothing) AndAlso (mainform.mCampaignGroupListAccessView IsNot Nothing) Then
                Dim sID As String = DirectCast(mainform.cboCampaignGroups.SelectedItem, AccListBoxItem).ItemKey
                If ApiECampaignGroupList.IsCampaignGroupIDFound(mainform.mCampaignGroupListAccessView, sID) Then
                    If mainform.tvCampaignGroups.SelectedNode IsNot Nothing Then
                        mainform.SRDisplay.SearchOnCampaignGroupID = sID
                        mainform.SRDisplay.SearchOnCampaignGroupName = DirectCast(mainform.cboCampaignGroups.SelectedItem, AccListBoxItem).ItemString & ": " & mainform.tvCampaignGroups.SelectedNode.Text
                        mainform.SRDisplay.SearchOnCampaignGroupActivity = mainform.tvCampaignGroups.SelectedNode.Name
                        bSearchIsValid = True
                    End If
                End If
            End If

            bNoSearchValid = (bSearchIsValid = False)

        ElseIf bWebsiteView Then
            If mainform.cboWebsites.SelectedItem IsNot Nothing Then
                ' Unlike the campaign branches, the website list must hold at least one entry, not
                ' just be loaded, before the ID is looked up.
                Dim Found As Boolean = (mainform.mWebsiteListAccessView?.Count > 0)
                If Found Then
                    Dim sID As String = DirectCast(mainform.cboWebsites.SelectedItem, AccListBoxItem).ItemKey
                    If ApiEWebsiteList.IsWebsiteIDFound(mainform.mWebsiteListAccessView, sID) Then
                        If mainform.tvWebsites.SelectedNode IsNot Nothing Then
                            mainform.SRDisplay.SearchOnWebsiteID = sID
                            mainform.SRDisplay.SearchOnWebsiteName = DirectCast(mainform.cboWebsites.SelectedItem, AccListBoxItem).ItemString & ": " & mainform.tvWebsites.SelectedNode.Text
                            mainform.SRDisplay.SearchOnWebsiteActivity = mainform.tvWebsites.SelectedNode.Name
                            bSearchIsValid = True
                        End If
                    End If
                End If
            End If
            bNoSearchValid = (bSearchIsValid = False)
        ElseIf bImportFolderView Then
            ' Import folders need only a selected node; no list lookup is made. The node's Name
            ' and Text become the import-folder scope.
            If mainform.tvImportFolders.SelectedNode IsNot Nothing Then
                bSearchIsValid = True
                mainform.SRDisplay.SearchOnImportFolderID = mainform.tvImportFolders.SelectedNode.Name
                mainform.SRDisplay.SearchOnImportFolderName = mainform.tvImportFolders.SelectedNode.Text
            End If
            bNoSearchValid = (bSearchIsValid = False)

        ElseIf bAllPBView Then
            ' All-PB writes the generic FolderScopeID and FolderScopeName, the same fields the
            ' folder tree uses, so its search later goes through the plain folder-scope calls.
            If mainform.tvAllPB.SelectedNode IsNot Nothing Then
                bSearchIsValid = True
                mainform.SRDisplay.FolderScopeID = mainform.tvAllPB.SelectedNode.Name
                mainform.SRDisplay.FolderScopeName = mainform.tvAllPB.SelectedNode.Text
            End If
            bNoSearchValid = (bSearchIsValid = False)

        Else
            ' With no selected node, the scope from an earlier selection is kept, and
            ' ScopeIDIsSearchable decides from whatever scope SRDisplay already holds.
            If (mainform.tvFolders.SelectedNode IsNot Nothing) Then
                mainform.SRDisplay.FolderScopeID = mainform.tvFolders.SelectedNode.Name
                mainform.SRDisplay.FolderScopeName = mainform.tvFolders.SelectedNode.Text
            End If
            If mainform.SRDisplay.ScopeIDIsSearchable Then
                bSearchIsValid = True
            Else
                bNoSearchValid = True
            End If
        End If

        ' Only the folder view with the "*" prefix over a scope that ScopeIDIsAllContacts reports
        ' is confirmed. A No answer turns bSearchIsValid off without setting bNoSearchValid, so
        ' nothing is searched and no message is shown.
        If bSearchIsValid Then
            If bFolderView Then
                If sSearchOnPrefix = "*" Then
                    If mainform.SRDisplay.ScopeIDIsAllContacts Then
                        bSearchIsValid = MAIN1.oaMsgBoxYesNo(mainform, "Do you want to retrieve all contacts in '" & mainform.SRDisplay.FolderScopeName & "' ?",
                                                    "", False, False)
                    End If
                End If
            End If
        End If

        ' The all-PB view has no branch of its own here and falls to the plain
        ' SearchByLastNameLike and SearchByCompanyLike calls, which use the FolderScopeID set
        ' above. The last-name calls take two extra arguments (True, False) that the company calls
        ' do not.
        If bSearchIsValid Then
            If bIsLeftMouse Then
                If bCampaignView Then
                    mainform.SRDisplay.SearchByLastNameLike_Campaign(sSearchOnPrefix, True, AccPBSRDisplay.SearchResultIndex_Enum.Current, True, False)
                ElseIf bCampaignGroupView Then
                    mainform.SRDisplay.SearchByLastNameLike_CampaignGroup(sSearchOnPrefix, True, AccPBSRDisplay.SearchResultIndex_Enum.Current, True, False)
                ElseIf bWebsiteView Then
                    mainform.SRDisplay.SearchByLastNameLike_Website(sSearchOnPrefix, True, AccPBSRDisplay.SearchResultIndex_Enum.Current, True, False)
                ElseIf bImportFolderView Then
                    mainform.SRDisplay.SearchByLastNameLike_ImportFolder(sSearchOnPrefix, True, AccPBSRDisplay.SearchResultIndex_Enum.Current, True, False)
                Else
                    mainform.SRDisplay.SearchByLastNameLike(sSearchOnPrefix, True, AccPBSRDisplay.SearchResultIndex_Enum.Current, True, False)
                End If
            Else
                If bCampaignView Then
                    mainform.SRDisplay.SearchByCompanyLike_Campaign(sSearchOnPrefix, True, AccPBSRDisplay.SearchResultIndex_Enum.Current)
                ElseIf bCampaignGroupView Then
                    mainform.SRDisplay.SearchByCompanyLike_CampaignGroup(sSearchOnPrefix, True, AccPBSRDisplay.SearchResultIndex_Enum.Current)
                ElseIf bWebsiteView Then
                    mainform.SRDisplay.SearchByCompanyLike_Website(sSearchOnPrefix, True, AccPBSRDisplay.SearchResultIndex_Enum.Current)
                ElseIf bImportFolderView Then
                    mainform.SRDisplay.SearchByCompanyLike_ImportFolder(sSearchOnPrefix, True, AccPBSRDisplay.SearchResultIndex_Enum.Current)
                Else
                    mainform.SRDisplay.SearchByCompanyLike(sSearchOnPrefix, True, AccPBSRDisplay.SearchResultIndex_Enum.Current)
                End If
            End If
            ' The contact count on the status bar is refreshed only after a search has run.
            DbMainModSearch.SetStatusBarContactCount(mainform)
        End If

        ' An empty name makes myNoSearchMessage fall back to SRDisplay.FolderScopeName.
        If bNoSearchValid Then
            If bFolderView Then
                myNoSearchMessage(mainform, "")
            End If
        End If

        ' Focus moves to the results panel in every outcome, even after the message, which itself
        ' focuses tvFolders first.
        mainform.ActiveControl = mainform.panelSR
    End Sub

    ''' <summary>
    ''' Empties the current result set and redraws the display so contacts from the previous scope
    ''' are not left on screen. It then tells the user the folder holds no contacts and returns
    ''' focus to the folder tree. An empty sFolderName means the scope name stored in SRDisplay is
    ''' used. On Error Resume Next lets each later step run even if an earlier one fails.
    ''' </summary>
    Private Sub myNoSearchMessage(mainform As DbmainFrm, sFolderName As String)
        On Error Resume Next
        If sFolderName.Length = 0 Then
            sFolderName = mainform.SRDisplay.FolderScopeName
        End If
        mainform.SRDisplay.CurrentSearchResult.ClearSearchResult()
        mainform.SRDisplay.DrawDisplay(mainform.SRDisplay.ActiveEntryIndex(AccPBSRDisplay.SearchResultIndex_Enum.Current))
        mainform.SetStatusBar("The '" & sFolderName & "' folder does not contain contacts. Select one of it's subfolders to locate a contact.", 10)
        mainform.tvFolders.Focus()
    End Sub

    ''' <summary>
    ''' Maps the active A-to-Z tab index to a search prefix. Indexes 0 to 25 give the letters A to Z
    ''' (for example, 3 gives 65 + 3 = 68, "D"), 26 gives "#", and any higher index gives "*". The
    ''' empty string set first is what is returned if the conversion fails, because errors resume at
    ''' the next statement.
    ''' </summary>
    Private Function mySelectedAtoZTab(mainform As DbmainFrm) As String
        On Error Resume Next
        mySelectedAtoZTab = ""

        If mainform.TabPic0.TabActive < 26 Then
            mySelectedAtoZTab = System.Convert.ToChar(65 + mainform.TabPic0.TabActive)
        ElseIf mainform.TabPic0.TabActive = 26 Then
            mySelectedAtoZTab = "#"
        Else
            mySelectedAtoZTab = "*"
        End If
    End Function



    ''' <summary>
    ''' Handles a node picked in the folder tree. The node's Name and Text become SRDisplay's folder
    ''' scope before any decision, so even when no search runs, that scope is in place for a later
    ''' A-to-Z click through SearchAtoZTab. The root check and the user settings then decide between
    ''' just focusing the tree, searching, and showing the no-contacts message.
    ''' </summary>
    Public Sub SelectFolderNode(
                    mainform As DbmainFrm,
                    Node As System.Windows.Forms.TreeNode)
        On Error Resume Next
        Dim sFolderID As String = ""
        Dim sFolderName As String = ""
        Dim sSearchOnPrefix As String = ""

        ' When myIsSearchingWithWait(500) returns True, nothing is searched and the previous
        ' scope stays in SRDisplay.
        If mainform.myIsSearchingWithWait(500) Then
            mainform.SetStatusBar("No search was done.  Try again. (5)", 4)
            Exit Sub
        End If

        ' Clears the status text before the new scope is applied.
        mainform.SetStatusBar("", 4)

        sFolderID = Node.Name
        sFolderName = Node.Text
        mainform.SRDisplay.FolderScopeID = sFolderID
        mainform.SRDisplay.FolderScopeName = sFolderName

        sSearchOnPrefix = mySelectedAtoZTab(mainform)

        ' A searchable scope may still be blocked below; bHasAllContacts holds the final verdict.
        Dim bHasAllContacts As Boolean = mainform.SRDisplay.ScopeIDIsSearchable

        Dim bShowNoSearch As Boolean = False
        If bHasAllContacts Then
            'The selected node might have an associatedId but is not searchable
            If AccFolderUniqueID.IsRootUniqueID(sFolderID) Then
                Dim sFullID As String = ""
                Dim iRootIx As Integer
                ' Only the first root (index 0) can be switched off by the NoAllContacts setting.
                ' In that case the tree just keeps focus and no message is shown, because
                ' bShowNoSearch is tested before the message branch.
                AccFolderUniqueID.ParseRootUniqueID(sFolderID, sFullID, iRootIx)
                If (iRootIx = 0) Then   'Might be associated - others are not
                    If AccPBGlobals.gPBUserSettings.NoAllContacts Then
                        bShowNoSearch = True
                        bHasAllContacts = False
                    End If
                End If
            End If
        End If
        ' Auto-search None also means the scope is stored, nothing is searched, and focus stays on
        ' the tree.
        If (bShowNoSearch = False) Then
            bShowNoSearch = AccPBGlobals.gPBUserSettings.IsAutoSearch_None
        End If

        If bShowNoSearch Then
            mainform.tvFolders.Focus()
        ElseIf bHasAllContacts Then

            'Start search
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' Auto-search All ignores the A-to-Z tab and searches every name with "*"; otherwise
            ' the tab's prefix is used. Sorting by company follows the user setting.
            If AccPBGlobals.gPBUserSettings.IsAutoSearch_All Then
                mainform.SRDisplay.SearchByLastNameLike("*", True, AccPBSRDisplay.SearchResultIndex_Enum.Current, True,
                                                        AccPBGlobals.gPBUserSettings.SortByCompany)
            Else
                mainform.SRDisplay.SearchByLastNameLike(sSearchOnPrefix, True, AccPBSRDisplay.SearchResultIndex_Enum.Current, True,
                                                        AccPBGlobals.gPBUserSettings.SortByCompany)
            End If
            ' This reset runs even if the search raised an error, because of On Error Resume Next.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            'End Search

        Else
            ' This is reached for a scope that is not searchable. The node text is passed so the
            ' message names the folder directly.
            myNoSearchMessage(mainform, sFolderName)
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 on success, -101 when the list could not be fetched and -654 when an exception was
    ''' caught. Other non-zero values come from myGetOptionsEM or LoadSearchCampaigns, with the
    ''' reason left in ErrorDescription. Each step runs only when the ones before it succeeded.
    ''' </summary>
    Public Function myLoadSearchCampaigns(mainform As DbmainFrm, bReload As Boolean, Optional sDefaultID As String = "") As Integer
        ' iRet starts at 0, and each step below runs only while it is still 0.
        Dim iRet As Integer
        Try
            'Load Camapigns:  
            '   only reload if not previously loaded and not forced

            'Step 1: Get Campaign List
            If bReload OrElse (mainform.mCampaignListAccessView Is Nothing) Then
                ' A freshly fetched list forces the helper to rebuild the controls as well, even
                ' when the caller asked only for a lazy load.
                bReload = True
                Dim sErrorDescription As String = Nothing
                mainform.mCampaignListAccessView = ApiECampaignList.GetCampaignListAccessViewAsList(sErrorDescription)
                If mainform.mCampaignListAccessView Is Nothing Then
                    ' The form's cached list is now Nothing, so the next call retries the fetch
                    ' even with bReload False.
                    iRet = -101
                    mainform.ErrorDescription = "Unable to load the Campaign list: " & sErrorDescription
                End If
            End If

            'Step 2: get OptionsEM
            If iRet = 0 Then iRet = DbMainModEmailMarketing.myGetOptionsEM(mainform)

            'Step 3: Populate comboCampaign & related.
            If iRet = 0 Then
                ' The helper is given the list, the email-marketing options and both controls.
                ' sDefaultID is passed on to LoadSearchCampaigns along with bReload.
                Dim cls As New AccEMLoadSearchCampaignsApi
                cls.CampaignListAccessView = mainform.mCampaignListAccessView
                cls.OptionsEM = mainform.mOptionsEM
                cls.TreeViewControl = mainform.tvCampaigns
                cls.ComboBoxControl = mainform.cboCampaigns

                iRet = cls.LoadSearchCampaigns(bReload, sDefaultID)
                If iRet <> 0 Then mainform.ErrorDescription = cls.ErrorDescription
                cls = Nothing
            End If

        Catch ex As Exception
            ' Any exception replaces the code from earlier steps with -654 and puts the full
            ' exception text in ErrorDescription.
            mainform.ErrorDescription = "Error in myLoadSearchCampaigns:" & ex.ToString
            iRet = -654
        End Try

        Return iRet
    End Function

    ''' <summary>
    ''' Lets the user pick an active campaign in a console dialog and reloads the campaign tab when
    ''' the choice or the campaign data changed. Returns 0 when nothing needs doing or the reload
    ''' succeeds, -144 when the dialog has nothing to show, the dialog's own code when setup fails,
    ''' the reload's code, or -634 on an exception.
    ''' </summary>
    Public Function SelectCampaignForSearch(mainform As DbmainFrm) As Integer
        Dim iRet As Integer

        Try
            ' Cleared first so a caller reading ErrorDescription after this call does not see text
            ' left from an earlier call.
            mainform.ErrorDescription = ""


            Dim sOldID As String = ""
            If mainform.cboCampaigns.SelectedItem IsNot Nothing Then
                sOldID = DirectCast(mainform.cboCampaigns.SelectedItem, AccListBoxItem).ItemKey
            End If
            Dim bChanged As Boolean
            Dim sSelectedID As String = ""
            Using frm As New frmEMCampaignConsoleApi
                With frm
                    ' The current combo key is handed to the dialog setup.
                    iRet = .SetupForSelectActiveOnly(sOldID)
                    If iRet = 0 Then
                        ' The dialog is shown only when it has items. Otherwise bChanged and
                        ' sSelectedID keep their defaults, and no reload follows.
                        If .ItemCount > 0 Then
                            .ShowDialog(mainform)
                            bChanged = .Changed
                            sSelectedID = .SelectedID
                        Else
                            iRet = -144
                            mainform.ErrorDescription = "There are no items to select. Use the Email Marketing Console to send emails and create email campaigns."
                        End If
                    Else
                        mainform.ErrorDescription = .ErrorDescription
                    End If
                End With
            End Using

            ' Reloads when the dialog reports changes, or when a different non-empty ID was
            ' picked. bChanged doubles as bReload, so a plain reselection reuses the cached list:
            ' with old ID 7, picking 9 without edits calls myLoadSearchCampaigns(mainform, False,
            ' "9"). Keeping the same ID with no changes does nothing.
            If iRet = 0 AndAlso (bChanged OrElse (sSelectedID.Length > 0 AndAlso sSelectedID <> sOldID)) Then
                iRet = myLoadSearchCampaigns(mainform, bChanged, sSelectedID)
            End If

        Catch ex As Exception
            iRet = -634
            mainform.ErrorDescription = "Error in mySelectCampaignForSearch: " & ex.ToString
        End Try

        Return iRet
    End Function

    ''' <summary>
    ''' Handles a node picked in the campaign tree. The combo's campaign and the node's activity
    ''' become the campaign scope, then the auto-search setting decides whether to search. Unlike
    ''' SearchAtoZTab, the campaign ID is not rechecked against the cached list.
    ''' </summary>
    Public Sub SelectCampaignNode(mainform As DbmainFrm,
                           Node As System.Windows.Forms.TreeNode)
        On Error Resume Next

        ' The busy check comes first. After it, a campaign must be chosen in the combo, because
        ' the scope needs its key and text.
        If mainform.myIsSearchingWithWait(500) Then
            mainform.SetStatusBar("No search was done.  Try again. (5)", 4)
            Exit Sub
        ElseIf mainform.cboCampaigns.SelectedItem Is Nothing Then
            mainform.SetStatusBar("No campaign is selected.", 4)
            Exit Sub
        End If

        mainform.SetStatusBar("", 4)

        Dim mySelectedItem As AccListBoxItem = mainform.cboCampaigns.SelectedItem
        Dim sID As String = mySelectedItem.ItemKey
        ' The display name joins combo text and node text, so "X" and "Y" give "X: Y". The node's
        ' Name is used as the activity key.
        Dim sName As String = mySelectedItem.ItemString & ": " & Node.Text
        Dim sNodeActivity As String = Node.Name

        mainform.SRDisplay.SearchOnCampaignID = sID
        mainform.SRDisplay.SearchOnCampaignActivity = sNodeActivity
        mainform.SRDisplay.SearchOnCampaignName = sName

        Dim sSearchOnPrefix As String = mySelectedAtoZTab(mainform)

        ' With None, the scope is stored, focus returns to the tree and no search runs. With All,
        ' the search uses "*"; otherwise it uses the A-to-Z prefix.
        Dim bShowNoSearch As Boolean = AccPBGlobals.gPBUserSettings.IsAutoSearch_None

        If bShowNoSearch Then
            mainform.tvCampaigns.Focus()
        Else
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            If AccPBGlobals.gPBUserSettings.IsAutoSearch_All Then
                mainform.SRDisplay.SearchByLastNameLike_Campaign("*", True, AccPBSRDisplay.SearchResultIndex_Enum.Current, True,
                                                                 AccPBGlobals.gPBUserSettings.SortByCompany)
            Else
                mainform.SRDisplay.SearchByLastNameLike_Campaign(sSearchOnPrefix, True, AccPBSRDisplay.SearchResultIndex_Enum.Current, True,
                                                                 AccPBGlobals.gPBUserSettings.SortByCompany)
            End If
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Follows the same lazy-load pattern as myLoadSearchCampaigns but has no email-marketing
    ''' options step. The same campaign helper class is fed the campaign-group list and fills the
    ''' group tree and combo. Returns 0, -101 when the list fetch fails, the helper's code, or -654
    ''' on an exception.
    ''' </summary>
    Public Function myLoadSearchCampaignGroups(mainform As DbmainFrm, bReload As Boolean, Optional sDefaultID As String = "") As Integer
        Dim iRet As Integer

        Try
            'Load CampaignGroups:  
            '   only reload if not previously loaded and not forced

            'Step 1: Get CampaignGroup List
            If bReload OrElse (mainform.mCampaignGroupListAccessView Is Nothing) Then
                ' Set so the helper rebuilds the controls from the newly fetched list.
                bReload = True
                Dim sErrorDescription As String = Nothing
                mainform.mCampaignGroupListAccessView = ApiECampaignGroupList.GetCampaignGroupListAccessViewAsList(sErrorDescription)

                If mainform.mCampaignGroupListAccessView Is Nothing Then
                    iRet = -101
                    mainform.ErrorDescription = "Unable to load the CampaignGroup list: " & sErrorDescription
                End If
            End If


            'Step 2: Populate comboCampaignGroup & related.
            If iRet = 0 Then
            Dim cls As New AccEMLoadSearchCampaignsApi
            cls.CampaignGroupListAccessView = mainform.mCampaignGroupListAccessView
            cls.TreeViewControl = mainform.tvCampaignGroups
            cls.ComboBoxControl = mainform.cboCampaignGroups

            iRet = cls.LoadSearchCampaignGroups(bReload, sDefaultID)
            If iRet <> 0 Then mainform.ErrorDescription = cls.ErrorDescription
            cls = Nothing
            End If

        Catch ex As Exception
            iRet = -654
            mainform.ErrorDescription = "Error in myLoadSearchCampaignGroups:" & ex.ToString
        End Try

        Return iRet
    End Function

    ''' <summary>
    ''' Campaign-group counterpart of SelectCampaignForSearch, with the same return codes and the
    ''' same reload rule.
    ''' </summary>
    Public Function SelectCampaignGroupForSearch(mainform As DbmainFrm) As Integer
        Dim iRet As Integer

        Try
            mainform.ErrorDescription = ""


            Dim sOldID As String = ""
            If mainform.cboCampaignGroups.SelectedItem IsNot Nothing Then
                sOldID = DirectCast(mainform.cboCampaignGroups.SelectedItem, AccListBoxItem).ItemKey
            End If
            Dim bChanged As Boolean
            Dim sSelectedID As String = ""
            Using frm As New frmEMCampaignGroupConsoleApi
                With frm
                    iRet = .SetupForSelectActiveOnly(sOldID)
                    If iRet = 0 Then
                        If .ItemCount > 0 Then
                            .ShowDialog(mainform)
                            bChanged = .Changed
                            sSelectedID = .SelectedID
                        Else
                            iRet = -144
                            mainform.ErrorDescription = "There are no items to select. Use the Email Marketing Console to create campaign groups."
                        End If
                    Else
                        mainform.ErrorDescription = .ErrorDescription
                    End If
                End With
            End Using

            ' As for campaigns, the group list is fetched again only when the dialog reports
            ' changes; a plain reselection reuses the cache.
            If iRet = 0 AndAlso (bChanged OrElse (sSelectedID.Length > 0 AndAlso sSelectedID <> sOldID)) Then
                iRet = myLoadSearchCampaignGroups(mainform, bChanged, sSelectedID)
            End If

        Catch ex As Exception
            iRet = -634
            mainform.ErrorDescription = "Error in mySelectCampaignGroupForSearch: " & ex.ToString
        End Try

        Return iRet
    End Function

    ''' <summary>
    ''' Campaign-group counterpart of SelectCampaignNode. The combo key, the node Name as activity,
    ''' and "combo text: node text" as name become the group scope before the auto-search setting is
    ''' applied.
    ''' </summary>
    Public Sub SelectCampaignGroupNode(mainform As DbmainFrm,
                           Node As System.Windows.Forms.TreeNode)
        On Error Resume Next
        Dim sCampaignGroupID As String = ""
        Dim sCampaignGroupName As String = ""
        Dim sCampaignGroupActivity As String = ""
        Dim sSearchOnPrefix As String = ""

        If mainform.myIsSearchingWithWait(500) Then
            mainform.SetStatusBar("No search was done.  Try again. (5)", 4)
            Exit Sub
        ElseIf mainform.cboCampaignGroups.SelectedItem Is Nothing Then
            mainform.SetStatusBar("No campaign group is selected.", 4)
            Exit Sub
        End If

        mainform.SetStatusBar("", 4)

        Dim mySelectedItem As AccListBoxItem = mainform.cboCampaignGroups.SelectedItem
        sCampaignGroupActivity = Node.Name
        sCampaignGroupID = mySelectedItem.ItemKey
        sCampaignGroupName = mySelectedItem.ItemString & ": " & Node.Text
        mainform.SRDisplay.SearchOnCampaignGroupID = sCampaignGroupID
        mainform.SRDisplay.SearchOnCampaignGroupActivity = sCampaignGroupActivity
        mainform.SRDisplay.SearchOnCampaignGroupName = sCampaignGroupName
        sSearchOnPrefix = mySelectedAtoZTab(mainform)

        Dim bShowNoSearch As Boolean = AccPBGlobals.gPBUserSettings.IsAutoSearch_None

        If bShowNoSearch Then
            mainform.tvCampaignGroups.Focus()
        Else
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            If AccPBGlobals.gPBUserSettings.IsAutoSearch_All Then
                mainform.SRDisplay.SearchByLastNameLike_CampaignGroup("*", True, AccPBSRDisplay.SearchResultIndex_Enum.Current, True,
                                                                      AccPBGlobals.gPBUserSettings.SortByCompany)
            Else
                mainform.SRDisplay.SearchByLastNameLike_CampaignGroup(sSearchOnPrefix, True, AccPBSRDisplay.SearchResultIndex_Enum.Current, True,
                                                                      AccPBGlobals.gPBUserSettings.SortByCompany)
            End If
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Lazy-loads the website list into the form's cache and fills the website tree and combo
    ''' through the website helper. Returns 0, -101 when the list cannot be fetched, the helper's
    ''' code, or -654 on an exception.
    ''' </summary>
    Public Function myLoadSearchWebsites(mainform As DbmainFrm, bReload As Boolean, Optional sDefaultID As String = "") As Integer
        Dim iRet As Integer
        Try
            'Load Websites:  
            '   only reload if not previously loaded and not forced

            'Step 1: Get Website List
            If bReload OrElse (mainform.mWebsiteListAccessView Is Nothing) Then
                ' Set so the helper rebuilds the controls from the newly fetched list.
                bReload = True
                Dim sErrorDescription As String = Nothing
                mainform.mWebsiteListAccessView = ApiEWebsiteList.GetWebsiteListAccessViewAsList(sErrorDescription)
                If mainform.mWebsiteListAccessView Is Nothing Then
                    iRet = -101
                    mainform.ErrorDescription = "Unable to load the website list: " & sErrorDescription
                End If
            End If

            'Populate website & related.
            If iRet = 0 Then
                Dim cls As New AccEMLoadSearchWebsitesApi
                cls.WebsiteListAccessView = mainform.mWebsiteListAccessView
                cls.TreeViewWebsites = mainform.tvWebsites
                cls.ComboWebsites = mainform.cboWebsites

                iRet = cls.LoadSearchWebsites(bReload, sDefaultID)
                If iRet <> 0 Then mainform.ErrorDescription = cls.ErrorDescription
                cls = Nothing
            End If

        Catch ex As Exception
            mainform.ErrorDescription = "Error in myLoadSearchWebsites:" & ex.ToString
            iRet = -654
        End Try

        Return iRet
    End Function

    ''' <summary>
    ''' Website counterpart of SelectCampaignForSearch. It returns the same codes and reloads under
    ''' the same rule, with bChanged deciding whether the website list is fetched again.
    ''' </summary>
    Public Function SelectWebsiteForSearch(mainform As DbmainFrm) As Integer
        Dim iRet As Integer

        Try
            mainform.ErrorDescription = ""


            Dim sOldID As String = ""
            If mainform.cboWebsites.SelectedItem IsNot Nothing Then
                sOldID = DirectCast(mainform.cboWebsites.SelectedItem, AccListBoxItem).ItemKey
            End If
            Dim bChanged As Boolean
            Dim sSelectedID As String = ""
            Using frm As New frmEMWebsiteConsoleApi
                With frm
                    iRet = .SetupForSelectActiveOnly(sOldID)
                    If iRet = 0 Then
                        If .ItemCount > 0 Then
                            .ShowDialog(mainform)
                            bChanged = .Changed
                            sSelectedID = .SelectedID
                        Else
                            iRet = -144
                            mainform.ErrorDescription = "There are no items to select. Use the Email Marketing Console to create and edit your Email Marketing Websites."
                        End If
                    Else
                        mainform.ErrorDescription = .ErrorDescription
                    End If
                End With
            End Using

            If iRet = 0 AndAlso (bChanged OrElse (sSelectedID.Length > 0 AndAlso sSelectedID <> sOldID)) Then
                iRet = myLoadSearchWebsites(mainform, bChanged, sSelectedID)
            End If

        Catch ex As Exception
            iRet = -634
            mainform.ErrorDescription = "Error in mySelectWebsiteForSearch: " & ex.ToString
        End Try

        Return iRet
    End Function


    ''' <summary>
    ''' Website counterpart of SelectCampaignNode. The combo's website key and the node's activity
    ''' become the website scope, and the search runs only if auto-search is not None.
    ''' </summary>
    Public Sub SelectWebsiteNode(mainform As DbmainFrm,
                           Node As System.Windows.Forms.TreeNode)
        On Error Resume Next
        Dim sWebsiteID As String = ""
        Dim sWebsiteName As String = ""
        Dim sWebsiteActivity As String = ""
        Dim sSearchOnPrefix As String = ""

        If mainform.myIsSearchingWithWait(500) Then
            mainform.SetStatusBar("No search was done.  Try again. (5)", 4)
            Exit Sub
        ElseIf mainform.cboWebsites.SelectedItem Is Nothing Then
            mainform.SetStatusBar("No Website is selected.", 4)
            Exit Sub
        End If

        mainform.SetStatusBar("", 4)

        Dim mySelectedItem As AccListBoxItem = mainform.cboWebsites.SelectedItem
        sWebsiteActivity = Node.Name
        sWebsiteID = mySelectedItem.ItemKey
        sWebsiteName = mySelectedItem.ItemString & ": " & Node.Text
        mainform.SRDisplay.SearchOnWebsiteID = sWebsiteID
        mainform.SRDisplay.SearchOnWebsiteActivity = sWebsiteActivity
        mainform.SRDisplay.SearchOnWebsiteName = sWebsiteName
        sSearchOnPrefix = mySelectedAtoZTab(mainform)

        Dim bShowNoSearch As Boolean = AccPBGlobals.gPBUserSettings.IsAutoSearch_None

        If bShowNoSearch Then
            mainform.tvWebsites.Focus()
        Else
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            If AccPBGlobals.gPBUserSettings.IsAutoSearch_All Then
                mainform.SRDisplay.SearchByLastNameLike_Website("*", True, AccPBSRDisplay.SearchResultIndex_Enum.Current, True,
                                                                AccPBGlobals.gPBUserSettings.SortByCompany)
            Else
                mainform.SRDisplay.SearchByLastNameLike_Website(sSearchOnPrefix, True, AccPBSRDisplay.SearchResultIndex_Enum.Current, True,
                                                                AccPBGlobals.gPBUserSettings.SortByCompany)
            End If
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Fetches the import-folder list of type ePBData from the web API when nothing is cached or a
    ''' reload is asked for. It caches the response on the form and has the helper fill the
    ''' import-folder tree. Returns 0, -101 on a non-zero status from the call, -102 when the
    ''' response reports permission denied, the helper's code, or -654 on an exception.
    ''' </summary>
    Public Function myLoadSearchImportFolders(mainform As DbmainFrm, bReload As Boolean, Optional sDefaultID As String = "") As Integer
        Dim iRet As Integer

        Try
            If mainform.mImportFoldersApi Is Nothing OrElse bReload Then
                ' The request carries ApiCredentials.gApiAid and gApiSid and the local time-zone
                ' ID.
                Dim client = New OaApiClient.ImportFolder.GetList(ApiHttpClient.gApiHttpClient)
                Dim request = New DorvaZa.ImportFolder.GetListRequest With {
                    .aid = ApiCredentials.gApiAid,
                    .sid = ApiCredentials.gApiSid,
                    .tzid = TimeZoneInfo.Local.Id,
                    .ImportType = DorvaZa.ImportFolder.ImportTypeEnum.ePBData
                    }

                Dim statusCode = client.DoAction(request)
                ' On failure the cache is left as it was, and the non-zero iRet skips the tree
                ' fill, so the tree keeps its previous content.
                If statusCode <> 0 Then
                    iRet = -101
                    mainform.ErrorDescription = client.HttpError.Message
                Else
                    Dim listResponse = client.ResultObject
                    If listResponse.PermissionDenied Then
                        iRet = -102
                        mainform.ErrorDescription = "Permission denied"
                    Else
                        ' A missing folder list is replaced with an empty one, so the cached
                        ' response always has a list for the helper to read.
                        If listResponse.Folders Is Nothing Then
                            listResponse.Folders = New List(Of DorvaZa.ImportFolder.ImportFolderItem)  'default everything else
                        End If
                        mainform.mImportFoldersApi = listResponse
                    End If
                End If
            End If

            ' Unlike the other loaders, bReload is not passed on; the helper receives only the
            ' cached response and sDefaultID.
            If iRet = 0 Then
                Dim cls As New AccEMLoadSearchImportFoldersApi
                cls.ImportFolders = mainform.mImportFoldersApi
                cls.TreeViewControl = mainform.tvImportFolders

                iRet = cls.LoadSearchImportFolders(sDefaultID)
                If iRet <> 0 Then mainform.ErrorDescription = cls.ErrorDescription
                cls = Nothing
            End If

        Catch ex As Exception
            mainform.ErrorDescription = "Error in myLoadSearchImportFolders:" & ex.ToString
            iRet = -654
        End Try

        Return iRet
    End Function

    ''' <summary>
    ''' Handles a node picked in the import-folder tree. It stores the node's Name and Text as the
    ''' import-folder scope and applies the auto-search setting. No combo is involved, so only the
    ''' busy check can stop it.
    ''' </summary>
    Public Sub SelectImportFolderNode(mainform As DbmainFrm,
                           Node As System.Windows.Forms.TreeNode)
        On Error Resume Next
        Dim sFolderID As String = ""
        Dim sFolderName As String = ""
        Dim sSearchOnPrefix As String = ""

        If mainform.myIsSearchingWithWait(500) Then
            mainform.SetStatusBar("No search was done.  Try again. (5)", 4)
            Exit Sub
        End If

        mainform.SetStatusBar("", 4)

        sFolderID = Node.Name
        sFolderName = Node.Text
        mainform.SRDisplay.SearchOnImportFolderID = sFolderID
        mainform.SRDisplay.SearchOnImportFolderName = sFolderName

        sSearchOnPrefix = mySelectedAtoZTab(mainform)

        Dim bShowNoSearch As Boolean = AccPBGlobals.gPBUserSettings.IsAutoSearch_None

        If bShowNoSearch Then
            mainform.tvImportFolders.Focus()
        Else
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            If AccPBGlobals.gPBUserSettings.IsAutoSearch_All Then
                mainform.SRDisplay.SearchByLastNameLike_ImportFolder("*", True, AccPBSRDisplay.SearchResultIndex_Enum.Current, True,
                                                                     AccPBGlobals.gPBUserSettings.SortByCompany)
            Else
                mainform.SRDisplay.SearchByLastNameLike_ImportFolder(sSearchOnPrefix, True, AccPBSRDisplay.SearchResultIndex_Enum.Current, True,
                                                                     AccPBGlobals.gPBUserSettings.SortByCompany)
            End If
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Fills the all-PB tree through its helper. No list is cached on the form; instead, an empty
    ''' tree forces a reload even when the caller did not ask for one. Returns the helper's code, or
    ''' -654 on an exception.
    ''' </summary>
    Public Function myLoadSearchAllPB(mainform As DbmainFrm, bReload As Boolean) As Integer
        Dim iRet As Integer
        Try
            ' GetNodeCount(False) counts only top-level nodes, so any root present counts as
            ' loaded.
            If (bReload = False) AndAlso (mainform.tvAllPB.GetNodeCount(False) = 0) Then
                bReload = True
            End If

            Dim cls As New AccEMLoadSearchAllPB
            cls.TreeViewControl = mainform.tvAllPB

            iRet = cls.LoadSearchAllPB(bReload)
            If iRet <> 0 Then mainform.ErrorDescription = cls.ErrorDescription

        Catch ex As Exception
            mainform.ErrorDescription = "Error in myLoadSearchAllPB:" & ex.ToString
            iRet = -654
        End Try

        Return iRet
    End Function

    ''' <summary>
    ''' Handles a node picked in the all-PB tree. It writes the same FolderScopeID and
    ''' FolderScopeName as the folder tree and searches with the plain folder-scope calls, but it
    ''' skips the ScopeIDIsSearchable and root checks that SelectFolderNode makes.
    ''' </summary>
    Public Sub SelectAllPBNode(mainform As DbmainFrm,
                           Node As System.Windows.Forms.TreeNode)
        On Error Resume Next
        Dim sFolderID As String = ""
        Dim sFolderName As String = ""
        Dim sSearchOnPrefix As String = ""

        If mainform.myIsSearchingWithWait(500) Then
            mainform.SetStatusBar("No search was done.  Try again. (5)", 4)
            Exit Sub
        End If

        mainform.SetStatusBar("", 4)

        sFolderID = Node.Name
        sFolderName = Node.Text
        mainform.SRDisplay.FolderScopeID = sFolderID
        mainform.SRDisplay.FolderScopeName = sFolderName

        sSearchOnPrefix = mySelectedAtoZTab(mainform)

        ' With None, the scope is only stored and focus returns to the tree. With All, every name
        ' is searched with "*"; otherwise the A-to-Z prefix is used.
        Dim bShowNoSearch As Boolean = AccPBGlobals.gPBUserSettings.IsAutoSearch_None

        If bShowNoSearch Then
            mainform.tvAllPB.Focus()
        Else
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            If AccPBGlobals.gPBUserSettings.IsAutoSearch_All Then
                mainform.SRDisplay.SearchByLastNameLike("*", True, AccPBSRDisplay.SearchResultIndex_Enum.Current, True,
                                                        AccPBGlobals.gPBUserSettings.SortByCompany)
            Else
                mainform.SRDisplay.SearchByLastNameLike(sSearchOnPrefix, True, AccPBSRDisplay.SearchResultIndex_Enum.Current, True,
                                                        AccPBGlobals.gPBUserSettings.SortByCompany)
            End If
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If
    End Sub

End Module
End Namespace
