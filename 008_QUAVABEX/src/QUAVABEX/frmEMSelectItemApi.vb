' Shows a picker form that works in one of seven modes: folders, categories, mailing lists, sent
' email campaigns, campaign groups, marketing websites, or a search result scope. The caller runs
' one SetupFormFor* method. It clears the outputs, sets the title, records the mode in mFormMode,
' fills the matching control and, on success, uses myKeepTab to remove every tab except the
' matching one. Each setup returns 0 on success or a negative code, with the text in
' ErrorDescription. On OK, myValidate reads the selection for the current mode into SelectID,
' SelectID2 and SelectName, and the form hides so the caller can read these properties and OK.
#Region "Imports"
Imports System.ServiceModel
#End Region

Namespace QUAVABEX
Public Class frmEMSelectItemApi


#Region "Properties"
    ''' <summary>
    ''' Returns "" instead of Nothing, so callers can test Length or concatenate even before any
    ''' setup method has run.
    ''' </summary>
    Public ReadOnly Property ErrorDescription As String
        Get
            If msErrorDescription Is Nothing Then msErrorDescription = ""
            Return msErrorDescription
        End Get
    End Property
    Private msErrorDescription As String
    ''' <summary>
    ''' True only after btnOK_Click's validation passes and both an ID and a name were captured;
    ''' Cancel, or any setup call, sets it back to False.
    ''' </summary>
    Public ReadOnly Property OK As Boolean
        Get
            Return mbOK
        End Get
    End Property
    Private mbOK As Boolean



    ''' <summary>
    ''' Display text of the choice; for campaign, group and website modes it is "ComboText:
    ''' NodeText" when a combo item is selected.
    ''' </summary>
    Public ReadOnly Property SelectName As String
        Get
            If msSelectName Is Nothing Then msSelectName = ""
            Return msSelectName
        End Get
    End Property

    ''' <summary>
    ''' Primary key of the choice. For search results it is one of the literal words "all",
    ''' "checked" or "contact" rather than a record key.
    ''' </summary>
    Public ReadOnly Property SelectID As String
        Get
            If msSelectID Is Nothing Then msSelectID = ""
            Return msSelectID
        End Get
    End Property

    ''' <summary>
    ''' Secondary key, filled only in campaign, campaign group and website modes (tree node Name)
    ''' and in search-result "contact" mode (the current entry ID).
    ''' </summary>
    Public ReadOnly Property SelectID2 As String
        Get
            If msSelectID2 Is Nothing Then msSelectID2 = ""
            Return msSelectID2
        End Get
    End Property
#End Region

#Region "Setup"
    ''' <summary>
    ''' Returns 0 on success, -814 when uFolderCache is Nothing, or -410 when an exception is
    ''' caught; sSelectItemID, if not blank, is expanded in the tree so the existing choice is
    ''' visible.
    ''' </summary>
    Public Function SetupFormForFolders(ByVal uFolderCache As DorvaZa.FolderCache.Cache, bForExclude As Boolean, sSelectItemID As String) As Integer
        Dim iResult As Integer = 0
        Try

            '------------------------------------------------
            '   Reset Properties
            '------------------------------------------------
            msErrorDescription = ""
            ' Clearing the flag first means a reused form instance never reports an earlier OK
            ' after a new setup.
            mbOK = False
            Me.Icon = My.Resources.ico101

            '------------------------------------------------
            '   Reset Local Variables
            '------------------------------------------------
            mFolderCacheNet = Nothing
            msSelectName = ""
            msSelectID = ""
            msSelectID2 = ""

            '------------------------------------------------
            '   Setup the Form
            '------------------------------------------------
            If bForExclude Then
                Me.Text = "Select a Folder to Exclude"
            Else
                Me.Text = "Select a Folder"
            End If

            ' The mode is recorded before validation, so it is set even when setup later fails.
            mFormMode = FormMode_Enum.Folders

            '------------------------------------------------
            '   Validate FolderCache is set
            '------------------------------------------------
            If iResult = 0 Then
                If uFolderCache Is Nothing Then
                    iResult = -814
                    msErrorDescription = "Unable to setup the form. FolderCache is not set."
                Else
                    ' The cache is kept in a field because myValidate needs it later to build the
                    ' full folder name of the selected node.
                    mFolderCacheNet = uFolderCache
                End If
            End If

            '------------------------------------------------
            '   Load Folders
            '------------------------------------------------
            If iResult = 0 Then
                With tvwFolders
                    .FolderCache = mFolderCacheNet
                    ' Loads the whole folder tree (the All load option) from the cache just
                    ' assigned to the control; the FolderCache property has to be set before this
                    ' call.
                    .LoadFolders(True, True, True, AccPBTreeView2.accPBLoadTreeviewFolders_Enum.accPBLoadTreeviewFolders_All, False, True, False, False, Nothing, False)
                    ' Skipped for Nothing, "" or whitespace-only IDs, so a new selection starts
                    ' with the default expansion.
                    If Not String.IsNullOrWhiteSpace(sSelectItemID) Then .ExpandUniqueID(sSelectItemID, True)

                End With
            End If


            If iResult = 0 Then
                ' The tab is trimmed only on success; after a failure all tabs are left in place
                ' and the caller is expected to show ErrorDescription instead.
                myKeepTab(TabPageFolder.Name)
            End If

        Catch ex As Exception

            iResult = -410
            msErrorDescription = "Error in SetupForm: " & ex.ToString

        End Try
        Return iResult
    End Function
    ''' <summary>
    ''' Returns 0, -814 when uCats is Nothing, -144 when the tree ends up with no nodes, or -410 on
    ''' an exception.
    ''' </summary>
    Public Function SetupFormForCategories(ByVal uCats As DorvaZa.CatCache.CacheListResult, bForExclude As Boolean) As Integer

        Dim iResult As Integer = 0
        Try

            '------------------------------------------------
            '   Reset Properties
            '------------------------------------------------
            msErrorDescription = ""
            mbOK = False
            Me.Icon = My.Resources.ico101


            '------------------------------------------------
            '   Reset Local Variables
            '------------------------------------------------
            mCats = Nothing
            msSelectName = ""
            msSelectID = ""
            msSelectID2 = ""

            '------------------------------------------------
            '   Setup the Form
            '------------------------------------------------
            If bForExclude Then
                Me.Text = "Select a Category to Exclude"
            Else
                Me.Text = "Select a Category"
            End If

            mFormMode = FormMode_Enum.Cats

            '------------------------------------------------
            '   Validate Cat Cache is set
            '------------------------------------------------
            If iResult = 0 Then
                If uCats Is Nothing Then
                    iResult = -814
                    msErrorDescription = "Unable to setup the form. Categories object is not set."
                Else
                    ' Held in mCats because myValidate passes it to CatCacheListEx.FormatFullName
                    ' to turn the selected node's ID into a display path.
                    mCats = uCats
                End If
            End If

            '------------------------------------------------
            '   Load Cats into Treeview
            '------------------------------------------------
            If iResult = 0 Then
                ' Fills tvCat straight from the category list; the node Name values become the IDs
                ' that SelectedID later returns.
                AccPBTreeViewCatCache.LoadTreeviewCatCacheNet(mCats, Me.tvCat, False, False, False)
            End If

            If iResult = 0 Then
                ' Only the top-level node collection is counted, so one root node with no children
                ' still counts as "not empty".
                If Me.tvCat.Nodes.Count <= 0 Then
                    msErrorDescription = "There are no existing mailing categories to select from."
                    iResult = -144
                End If

            End If

            If iResult = 0 Then
                myKeepTab(TabPageCat.Name)
            End If

        Catch ex As Exception

            iResult = -410
            msErrorDescription = "Error in SetupForm: " & ex.ToString

        End Try
        Return iResult
    End Function
    ''' <summary>
    ''' Returns 0, -814 for a missing cache, -45 when LoadMailingLists hits a runtime error, -144
    ''' when no mailing list nodes were added, or -410 on an exception.
    ''' </summary>
    Public Function SetupFormForMailingLists(ByVal uFolderCache As DorvaZa.FolderCache.Cache, bForExclude As Boolean) As Integer
        Dim iResult As Integer = 0
        Try

            '------------------------------------------------
            '   Reset Properties
            '------------------------------------------------
            msErrorDescription = ""
            mbOK = False
            Me.Icon = My.Resources.ico101

            '------------------------------------------------
            '   Reset Local Variables
            '------------------------------------------------
            mFolderCacheNet = Nothing
            msSelectName = ""
            msSelectID = ""
            msSelectID2 = ""


            '------------------------------------------------
            '   Setup the Form
            '------------------------------------------------
            If bForExclude Then
                Me.Text = "Select a Mailing List Folder to Exclude"
            Else
                Me.Text = "Select a Mailing List Folder"
            End If

            mFormMode = FormMode_Enum.MailingLists

            '------------------------------------------------
            '   Validate FolderCache is set
            '------------------------------------------------
            If uFolderCache Is Nothing Then
                iResult = -814
                msErrorDescription = "Unable to setup the form. FolderCache is not set."
            Else
                mFolderCacheNet = uFolderCache
            End If

            '------------------------------------------------
            '   Load Mailing Lists
            '------------------------------------------------
            If iResult = 0 Then
                ' LoadMailingLists does not set msErrorDescription, so a -45 result comes back
                ' with an empty ErrorDescription.
                iResult = LoadMailingLists()
            End If

            If iResult = 0 Then
                ' An empty tree means no active root had an active folder flagged as a company or
                ' user mailing list.
                If tvwMailingLists.Nodes.Count <= 0 Then
                    msErrorDescription = "There are no existing mailing lists to select from."
                    iResult = -144
                End If

            End If

            If iResult = 0 Then
                myKeepTab(TabPageMailingList.Name)
            End If

        Catch ex As Exception

            iResult = -410
            msErrorDescription = "Error in SetupForm: " & ex.ToString

        End Try
        Return iResult
    End Function
    ''' <summary>
    ''' Rebuilds the checkbox tree from mFolderCacheNet and returns 0, or -45 if any runtime error
    ''' occurs; it relies on the caller having set mFolderCacheNet first.
    ''' </summary>
    Private Function LoadMailingLists() As Integer
        ' Uses unstructured error handling, so any error jumps to ErrorHandler, which stores -45
        ' in the implicit function result.
        On Error GoTo ErrorHandler

        ' Clearing first keeps repeat calls from adding duplicate nodes.
        Me.tvwMailingLists.Nodes.Clear()

        For Each root In mFolderCacheNet.Roots
            If Not root.IsInactive Then
                '--------------------------------------------------
                '   The root has folders?
                '--------------------------------------------------
                If root.Folders?.Count > 0 Then

                    Dim rootUid = root.UniqueID
                    Dim rootName = root.Name

                    For Each folder In root.Folders
                        If Not folder.IsInactive Then

                            ' Only folders flagged as company or user mailing lists are offered;
                            ' other folder types under the same root are left out.
                            If folder.IsMailingListCompany OrElse folder.IsMailingListUser Then

                                Dim friendlyName = folder.Name

                                If root.IsInactive OrElse folder.IsInactive Then
                                    friendlyName += " (inactive)"
                                End If

                                ' Each list is added under a group node keyed by its root's
                                ' UniqueID and named after the root, unchecked, keyed by the
                                ' folder's UniqueID so GetKeyList can return it in myValidate.
                                tvwMailingLists.AddCheckbox(rootName, rootUid, friendlyName, folder.UniqueID, False)

                            End If

                        End If
                    Next

                End If
            End If

        Next

        '------------------------------------------------
        '   Expand the folders
        '------------------------------------------------
        tvwMailingLists.ExpandFolders(False, False, False)

' Both the normal path and the error path end here; the implicit function variable is still 0
' unless ErrorHandler set it.
ExitHandler:
        ' Resume Next stops a failure during the return from jumping back into ErrorHandler.
        On Error Resume Next
        Return LoadMailingLists
ErrorHandler:
        ' The code is stored in the function-name variable, which the Return at ExitHandler then
        ' hands back.
        LoadMailingLists = -45
        Resume ExitHandler

    End Function

    ''' <summary>
    ''' Returns 0, the code from myLoadCampaigns (-101, -654 or the loader's own code), -144 when
    ''' the combo is empty, or -410 on an exception.
    ''' </summary>
    Public Function SetupFormForCampaigns(ByVal bForExclude As Boolean) As Integer
        Dim iResult As Integer
        Try

            '------------------------------------------------
            '   Reset Properties
            '------------------------------------------------
            msErrorDescription = ""
            mbOK = False
            Me.Icon = My.Resources.ico101


            '------------------------------------------------
            '   Reset Local Variables
            '------------------------------------------------

            msSelectName = ""
            msSelectID = ""
            msSelectID2 = ""

            '------------------------------------------------
            '   Setup the Form
            '------------------------------------------------
            If bForExclude Then
                Me.Text = "Select a Campaign Result to Exclude"
            Else
                Me.Text = "Select a Campaign Result"
            End If

            mFormMode = FormMode_Enum.SentEmailCampaigns

            '------------------------------------------------
            '   Load the campaigns
            '------------------------------------------------
            iResult = myLoadCampaigns()

            If iResult = 0 Then
                ' Emptiness is judged by the combo, not by tvCampaigns, because myValidate needs a
                ' combo item to build SelectID.
                If Me.cboCampaigns.Items.Count <= 0 Then
                    msErrorDescription = "There are no existing campaigns to select from."
                    iResult = -144
                End If
            End If

            If iResult = 0 Then
                myKeepTab(TabPageCampaign.Name)
            End If

        Catch ex As Exception

            iResult = -410
            msErrorDescription = "Error in SetupForm: " & ex.ToString

        End Try
        Return iResult
    End Function
    ''' <summary>
    ''' Fetches the campaign list and hands it, along with tvCampaigns and cboCampaigns, to the
    ''' loader object that fills both controls; it returns 0, -101 when the fetch gives Nothing, the
    ''' loader's code, or -654 on an exception.
    ''' </summary>
    Private Function myLoadCampaigns() As Integer
        Dim iResult As Integer = 0
        Try


            '------------------------------------------------
            '   Get the Campaigns
            '------------------------------------------------
            Dim sError As String = ""
            ' A Nothing result signals failure; the reason comes back through the ByRef-style
            ' sError argument and is copied to msErrorDescription.
            Dim theCampaigns = ApiECampaignList.GetCampaignListAccessViewAsList(sError)

            If theCampaigns Is Nothing Then
                iResult = -101
                msErrorDescription = sError
            End If

            '------------------------------------------------
            '   Load the Combo and Treeview
            '------------------------------------------------
            If iResult = 0 Then

                ' The loader writes into this form's own controls, so the controls must exist
                ' before this runs, which is true once the form has been constructed.
                Dim navLoadCampaigns As New AccEMLoadSearchCampaignsApi With
                {
                    .CampaignListAccessView = theCampaigns,
                    .TreeViewControl = tvCampaigns,
                    .ComboBoxControl = cboCampaigns
                }

                iResult = navLoadCampaigns.LoadSendEmailCampaigns(True, "")

                ' Any non-zero code from the loader is passed through unchanged, with its own
                ' error text.
                If iResult <> 0 Then
                    msErrorDescription = navLoadCampaigns.ErrorDescription
                End If

                navLoadCampaigns = Nothing

            End If

        Catch ex As Exception

            msErrorDescription = "Error in myLoadCampaigns:" & ex.ToString
            iResult = -654

        End Try
        Return iResult
    End Function


    ''' <summary>
    ''' Same flow as SetupFormForCampaigns but for campaign groups: 0, -101, -654, the loader's
    ''' code, -144 for an empty combo, or -410.
    ''' </summary>
    Public Function SetupFormForCampaignGroups(ByVal bForExclude As Boolean) As Integer
        Dim iResult As Integer
        Try

            '------------------------------------------------
            '   Reset Properties
            '------------------------------------------------
            msErrorDescription = ""
            mbOK = False
            Me.Icon = My.Resources.ico101


            '------------------------------------------------
            '   Reset Local Variables
            '------------------------------------------------

            msSelectName = ""
            msSelectID = ""
            msSelectID2 = ""

            '------------------------------------------------
            '   Setup the Form
            '------------------------------------------------
            If bForExclude Then
                Me.Text = "Select a Campaign Group Result to Exclude"
            Else
                Me.Text = "Select a Campaign Group Result"
            End If

            mFormMode = FormMode_Enum.SentEmailCampaignGroups

            '------------------------------------------------
            '   Load the campaigns group
            '------------------------------------------------
            iResult = myLoadCampaignGroups()

            If iResult = 0 Then
                ' As with campaigns, only the combo count is checked, because myValidate takes
                ' SelectID from the combo item.
                If Me.cboCampaignGroups.Items.Count <= 0 Then
                    msErrorDescription = "There are no existing Campaign Groups to select from."
                    iResult = -144
                End If
            End If

            If iResult = 0 Then
                myKeepTab(TabPageCampaignGroup.Name)
            End If

        Catch ex As Exception

            iResult = -410
            msErrorDescription = "Error in SetupForm: " & ex.ToString

        End Try
        Return iResult
    End Function
    ''' <summary>
    ''' Fetches the campaign group list and has AccEMLoadSearchCampaignsApi fill tvCampaignGroups
    ''' and cboCampaignGroups through the group-specific property and load method.
    ''' </summary>
    Private Function myLoadCampaignGroups() As Integer
        Dim iResult As Integer = 0
        Try

            '------------------------------------------------
            '   Get the Campaign Groups
            '------------------------------------------------
            Dim sError As String = ""
            Dim theCampaignGroups = ApiECampaignGroupList.GetCampaignGroupListAccessViewAsList(sError)
            ' Nothing means the fetch failed; sError carries the reason into msErrorDescription.
            If theCampaignGroups Is Nothing Then
                iResult = -101
                msErrorDescription = sError
            End If

            '------------------------------------------------
            '   Load the Combo and Treeview
            '------------------------------------------------
            If iResult = 0 Then

                Dim navLoadCampaignGroups As New AccEMLoadSearchCampaignsApi With
                    {
                    .CampaignGroupListAccessView = theCampaignGroups,
                    .TreeViewControl = tvCampaignGroups,
                    .ComboBoxControl = cboCampaignGroups
                }

                ' A non-zero result here is returned as is, and the loader's ErrorDescription
                ' replaces the local text.
                iResult = navLoadCampaignGroups.LoadSendEmailCampaignGroups(True, "")

                If iResult <> 0 Then
                    msErrorDescription = navLoadCampaignGroups.ErrorDescription
                End If

                navLoadCampaignGroups = Nothing

            End If

        Catch ex As Exception

            msErrorDescription = "Error in myLoadCampaignGroups:" & ex.ToString
            iResult = -654

        End Try
        Return iResult
    End Function


    ''' <summary>
    ''' bExcludeUnsubscribes is stored and passed on to the website loader; bForExclude only changes
    ''' the title. Returns 0, -101, -654, the loader's code, -144 when cboWebsites is empty, or
    ''' -410.
    ''' </summary>
    Public Function SetupFormForWebsites(bExcludeUnsubscribes As Boolean, bForExclude As Boolean) As Integer
        Dim iResult As Integer
        Try

            '------------------------------------------------
            '   Reset Properties
            '------------------------------------------------
            msErrorDescription = ""
            mbOK = False
            Me.Icon = My.Resources.ico101


            '------------------------------------------------
            '   Reset Local Variables
            '------------------------------------------------
            msSelectName = ""
            msSelectID = ""
            msSelectID2 = ""
            ' Stored before myLoadWebsites runs, because that method reads the field rather than
            ' taking a parameter.
            mbExcludeUnsubscribes = bExcludeUnsubscribes


            '------------------------------------------------
            '   Setup the Form
            '------------------------------------------------
            If bForExclude Then
                Me.Text = "Select a Website Result for Exclude"
            Else
                Me.Text = "Select a Website Result"
            End If

            mFormMode = FormMode_Enum.MarketingWebsite

            '------------------------------------------------
            '   Load the websites
            '------------------------------------------------
            iResult = myLoadWebsites()

            If iResult = 0 Then
                If Me.cboWebsites.Items.Count <= 0 Then
                    msErrorDescription = "There are no existing Websites to select from."
                    iResult = -144
                End If
            End If

            If iResult = 0 Then
                myKeepTab(TabPageWebsite.Name)
            End If

        Catch ex As Exception

            iResult = -410
            msErrorDescription = "Error in SetupForm: " & ex.ToString

        End Try
        Return iResult
    End Function
    ''' <summary>
    ''' Fetches the website list and has AccEMLoadSearchWebsitesApi fill tvWebsites and cboWebsites,
    ''' passing on the unsubscribe setting; it returns 0, -101, the loader's code, or -654.
    ''' </summary>
    Private Function myLoadWebsites() As Integer
        Dim iResult As Integer = 0
        Try

            '------------------------------------------------
            '   Get the Websites
            '------------------------------------------------
            Dim sError As String = ""
            Dim theWebsites = ApiEWebsiteList.GetWebsiteListAccessViewAsList(sError)

            If theWebsites Is Nothing Then
                iResult = -101
                msErrorDescription = sError
            End If

            '------------------------------------------------
            '   Load the Combo and Treeview
            '------------------------------------------------
            If iResult = 0 Then

                ' The property names differ from the campaign loader's (TreeViewWebsites,
                ' ComboWebsites), but the roles are the same: tree for the detail node, combo for
                ' the parent item.
                Dim navLoadWebsites As New AccEMLoadSearchWebsitesApi With
                    {
                    .WebsiteListAccessView = theWebsites,
                    .TreeViewWebsites = tvWebsites,
                    .ComboWebsites = cboWebsites,
                    .ExcludeUnsubscribes = mbExcludeUnsubscribes
                }

                iResult = navLoadWebsites.LoadSearchWebsites(True, "")

                If iResult <> 0 Then
                    msErrorDescription = navLoadWebsites.ErrorDescription
                End If

                navLoadWebsites = Nothing

            End If

        Catch ex As Exception

            msErrorDescription = "Error in myLoadWebsites:" & ex.ToString
            iResult = -654

        End Try
        Return iResult
    End Function


    ''' <summary>
    ''' Lets the user pick the scope of a search result: all contacts, checked contacts only, or the
    ''' single current contact. Returns 0, -182 when there is nothing to choose, or -410 on an
    ''' exception.
    ''' </summary>
    Public Function SetupFormForSearchResult(uSearchResult As AccPBSearchResult, sCurrentEntryID As String) As Integer
        Dim iResult As Integer = 0
        Try

            '------------------------------------------------
            '   Reset Properties
            '------------------------------------------------
            msErrorDescription = ""
            mbOK = False
            Me.Icon = My.Resources.ico101


            '------------------------------------------------
            '   Reset Local Variables
            '------------------------------------------------
            msSelectName = ""
            msSelectID = ""
            msSelectID2 = ""
            msCurrentEntryID = sCurrentEntryID

            '------------------------------------------------
            '   Setup the Form
            '------------------------------------------------
            Me.Text = "Select from the Search Result"

            mFormMode = FormMode_Enum.SearchResult

            '------------------------------------------------
            '   validate that a search result exists
            '------------------------------------------------
            If iResult = 0 Then
                ' Fails only when both sources are empty. For example, ContactCount 0 with
                ' sCurrentEntryID "X" passes, leaving only the Selected Contact option enabled.
                ' Nothing with an empty entry ID gives -182.
                If (uSearchResult Is Nothing OrElse uSearchResult.ContactCount = 0) And String.IsNullOrEmpty(msCurrentEntryID) Then
                    iResult = -182
                    msErrorDescription = "The current search result is empty."
                End If
            End If

            '------------------------------------------------
            '   Setup the radio buttons
            '------------------------------------------------
            If iResult = 0 Then
                ' The texts are reset before counts are appended, so calling setup again on the
                ' same instance does not pile up "(Count = …)" suffixes.
                radSRAll.Text = "All Contacts"
                radSRChecked.Text = "Checked Contacts Only"
                radSRAll.Enabled = True
                radSRChecked.Enabled = True

                If uSearchResult IsNot Nothing AndAlso uSearchResult.ContactCount > 0 Then

                    ' With ContactCount 25 the label becomes "All Contacts (Count = 25)"; this
                    ' text is later returned as SelectName.
                    Me.radSRAll.Text &= " (Count = " & uSearchResult.ContactCount.ToString & ")"

                    Dim iCheckedCount As Integer = uSearchResult.CheckedCount()
                    ' When nothing is checked the option is disabled rather than labelled with a
                    ' zero count.
                    If iCheckedCount > 0 Then
                        Me.radSRChecked.Text &= " (Count = " & iCheckedCount.ToString & ")"
                    Else
                        Me.radSRChecked.Enabled = False
                    End If
                Else
                    Me.radSRAll.Enabled = False
                    Me.radSRChecked.Enabled = False
                End If

                Me.radSRContact.Text = "Selected Contact"
                ' The single-contact option is available only when a current entry ID was
                ' supplied, because myValidate returns that ID as SelectID2.
                Me.radSRContact.Enabled = Not String.IsNullOrEmpty(msCurrentEntryID)

            End If

            If iResult = 0 Then
                myKeepTab(TabPageSR.Name)
            End If

        Catch ex As Exception

            iResult = -410
            msErrorDescription = "Error in SetupForm: " & ex.ToString

        End Try
        Return iResult
    End Function
#End Region

    ''' <summary>
    ''' Hides rather than closes, so the caller can still read the properties; OK stays False.
    ''' </summary>
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        mbOK = False
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Copies the current selection, according to mFormMode, into the three output fields. Returns
    ''' 0 even when nothing was selected; in that case the fields stay "" and btnOK_Click leaves OK
    ''' False. Returns -133, -416 or -414 for the error cases.
    ''' </summary>
    Private Function myValidate() As Integer
        Dim iResult As Integer = 0
        Try


            '------------------------------------------------
            '   Reset the old values
            '------------------------------------------------
            msErrorDescription = ""
            ' Clearing first makes sure values from an earlier OK click cannot leak into this one
            ' when nothing is selected now.
            msSelectID = ""
            msSelectID2 = ""
            msSelectName = ""

            '------------------------------------------------
            '   Process according to mode
            '------------------------------------------------
            Select Case mFormMode
                ' If no setup method has run, mFormMode still holds its default 0, which is
                ' Folders, so this branch is the one used.
                Case FormMode_Enum.Folders
                    If Me.tvwFolders.SelectedNode IsNot Nothing Then
                        msSelectID = Me.tvwFolders.SelectedNode.Name
                        ' The node Name is the folder's unique ID; the display name is rebuilt
                        ' from the cache rather than taken from the node text.
                        msSelectName = QUAVABEX.Api.ModelsEx.FolderCacheNameEx.FormatFullName(Me.mFolderCacheNet, msSelectID)
                    End If

                Case FormMode_Enum.Cats

                    ' SelectedID returns "" when no node is selected; then FormatFullName is
                    ' expected to give a blank name and nothing is stored.
                    Dim thisID = SelectedID()
                    Dim thisName = QUAVABEX.Api.ModelsEx.CatCacheListEx.FormatFullName(Me.mCats, thisID, False, "      ", 0, "\")
                    ' ID and name are stored together or not at all, so a node that does not
                    ' resolve to a name counts as no selection.
                    If Not String.IsNullOrWhiteSpace(thisName) Then
                        msSelectID = thisID
                        msSelectName = thisName
                    End If

                Case FormMode_Enum.SentEmailCampaigns

                    If Me.tvCampaigns.SelectedNode IsNot Nothing Then
                        ' The tree node holds the detail (SelectID2) and the combo item holds the
                        ' parent key (SelectID). If no combo item is selected, SelectID stays ""
                        ' and OK ends up False.
                        msSelectID2 = Me.tvCampaigns.SelectedNode.Name
                        msSelectName = Me.tvCampaigns.SelectedNode.Text

                        If Me.cboCampaigns.SelectedItem IsNot Nothing Then
                            Dim myItem As AccListBoxItem = CType(Me.cboCampaigns.SelectedItem, AccListBoxItem)
                            msSelectID = myItem.ItemKey
                            ' For example, combo text "Spring" with node text "Opened" gives the
                            ' name "Spring: Opened".
                            msSelectName = myItem.ItemString & ": " & msSelectName
                        End If
                    End If

                Case FormMode_Enum.SentEmailCampaignGroups

                    If Me.tvCampaignGroups.SelectedNode IsNot Nothing Then
                        ' Same pairing as for campaigns: node Name into SelectID2, combo ItemKey
                        ' into SelectID, combo text used as a prefix for the name.
                        msSelectID2 = Me.tvCampaignGroups.SelectedNode.Name
                        msSelectName = Me.tvCampaignGroups.SelectedNode.Text

                        If Me.cboCampaignGroups.SelectedItem IsNot Nothing Then
                            Dim myItem As AccListBoxItem = CType(Me.cboCampaignGroups.SelectedItem, AccListBoxItem)
                            msSelectID = myItem.ItemKey
                            msSelectName = myItem.ItemString & ": " & msSelectName
                        End If
                    End If

                Case FormMode_Enum.MarketingWebsite

                    ' Same pairing again for websites, using tvWebsites for the detail and
                    ' cboWebsites for the parent key.
                    If Me.tvWebsites.SelectedNode IsNot Nothing Then
                        msSelectID2 = Me.tvWebsites.SelectedNode.Name
                        msSelectName = Me.tvWebsites.SelectedNode.Text

                        If Me.cboWebsites.SelectedItem IsNot Nothing Then
                            Dim myItem As AccListBoxItem = CType(Me.cboWebsites.SelectedItem, AccListBoxItem)
                            msSelectID = myItem.ItemKey
                            msSelectName = myItem.ItemString & ": " & msSelectName
                        End If
                    End If

                Case FormMode_Enum.MailingLists

                    ' The keys of checked nodes are used, not the highlighted node; checking two
                    ' lists gives -133 and the form stays open with a message.
                    Dim theList As List(Of String) = tvwMailingLists.GetKeyList(True)
                    ' Nothing or an empty list counts as no selection: the fields stay blank and
                    ' no error code is set.
                    If theList?.Count > 0 Then

                        If theList.Count > 1 Then
                            iResult = -133
                            msErrorDescription = "Please select only one mailing list at a time."
                        Else
                            msSelectID = theList(0)
                            msSelectName = QUAVABEX.Api.ModelsEx.FolderCacheNameEx.FormatFullName(Me.mFolderCacheNet, msSelectID)
                        End If

                    End If

                Case FormMode_Enum.SearchResult

                    ' If none of the three options is checked, nothing is stored and OK ends up
                    ' False.
                    If radSRAll.Checked Then
                        msSelectID = "all"
                        msSelectName = radSRAll.Text

                    ElseIf radSRChecked.Checked Then
                        msSelectID = "checked"
                        msSelectName = radSRChecked.Text

                    ElseIf radSRContact.Checked Then
                        msSelectID = "contact"
                        ' The contact option is the only search-result case that fills SelectID2,
                        ' with the entry ID given to SetupFormForSearchResult.
                        msSelectID2 = msCurrentEntryID
                        msSelectName = radSRContact.Text
                    End If

                ' Reached only for a mode value outside the enum, since every defined member has
                ' its own Case.
                Case Else
                    ' error
                    iResult = -416
                    msErrorDescription = "Unknown Form Mode: " & Me.mFormMode.ToString


            End Select

        Catch ex As Exception
            iResult = -414
            msErrorDescription = "Error in myValidate: " & ex.ToString
        End Try
        Return iResult
    End Function
    ''' <summary>
    ''' Gives the Name of the highlighted category node, or "" when none is highlighted, so callers
    ''' never get Nothing.
    ''' </summary>
    Private Function SelectedID() As String

        If Me.tvCat.SelectedNode IsNot Nothing Then

            Return Me.tvCat.SelectedNode.Name

        End If

        Return ""
    End Function

    ''' <summary>
    ''' On success the form hides and OK tells the caller whether a usable selection was made; on an
    ''' error code the form stays open and shows the message.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As System.EventArgs) Handles btnOK.Click
        Dim iReply As Integer = myValidate()

        If iReply = 0 Then
            '------------------------------------------------
            '   Success
            '------------------------------------------------
            mbOK = Not (String.IsNullOrEmpty(msSelectID) Or String.IsNullOrEmpty(msSelectName))
            Me.Hide()
        Else

            ' msErrorDescription was set to "" by myValidate, so it is never Nothing here; the
            ' length check picks the generic text when a branch set a code but no message.
            If msErrorDescription.Length > 0 Then
                MAIN1.oaMsgBox(Me, msErrorDescription, "")
            Else
                MAIN1.oaMsgBox(Me, "Unknown error", "")
            End If
        End If
    End Sub

#Region "Private Properties"
    ''' <summary>
    ''' Backing fields for the public Select* properties. They are written by the setup methods
    ''' (cleared) and by myValidate (filled).
    ''' </summary>
    Private msSelectName As String '            '   Name of the selected object
    Private msSelectID As String '              '   ID of the selected object (for exclusions)
    Private msSelectID2 As String '              '   ID of the selected object (for exclusions)
    ''' <summary>
    ''' Set by the folder and mailing-list setups; myValidate reads it to format names in those two
    ''' modes.
    ''' </summary>
    Private mFolderCacheNet As DorvaZa.FolderCache.Cache
    Private mCats As DorvaZa.CatCache.CacheListResult
    ''' <summary>
    ''' Entry ID given to SetupFormForSearchResult; it enables the Selected Contact option and
    ''' becomes SelectID2 for it.
    ''' </summary>
    Private msCurrentEntryID As String
    Private mbExcludeUnsubscribes As Boolean
    Private mFormMode As FormMode_Enum
    ''' <summary>
    ''' Explicit values; 0 (Folders) is also the default value of mFormMode before any setup call.
    ''' </summary>
    Private Enum FormMode_Enum
        Folders = 0
        Cats = 1
        MailingLists = 2
        SentEmailCampaigns = 3
        SearchResult = 4
        MarketingWebsite = 5
        SentEmailCampaignGroups = 6
    End Enum
#End Region

    ''' <summary>
    ''' Removes every tab page whose Name differs from sKeepName, leaving one page for the current
    ''' mode. Nothing in this class adds a removed page back.
    ''' </summary>
    Private Sub myKeepTab(sKeepName As String)
        Try

            For Each tp As TabPage In Me.TabControlContacts.TabPages
                If tp.Name <> sKeepName Then
                    Me.TabControlContacts.TabPages.Remove(tp)
                End If
            Next

        Catch ex As Exception

            ' Rethrows the original exception unchanged; the calling setup method catches it and
            ' returns -410.
            Throw
        End Try
    End Sub
End Class
End Namespace
