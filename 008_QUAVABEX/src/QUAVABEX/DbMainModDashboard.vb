Imports QUAVABEX.DbmainFrm
Imports QUAVABEX.mdlGCITEnum
Imports QUAVABEX.mdlGCITDebug
Imports QUAVABEX.mdlGCITSys
Imports QUAVABEX.mdlGCITUI
Imports QUAVABEX.ClsInputBox

Namespace QUAVABEX
''' <summary>
''' Drives the three-browser personal dashboard. Panel 0 shows contact information. Panels 1 and 2
''' each show a view picked by a user setting (DashboardPanel1, DashboardPanel2).
''' DashboardLoadedRecordID holds the record whose content is on screen. The Refresh subs filter
''' requests against it before calling Dashboard_LoadData. The three ExecuteCommand handlers act on
''' commands raised from the panel pages, change settings or open editors, and then usually reload
''' their own panel.
''' </summary>
Module DbMainModDashboard

    ''' <summary>
    ''' Acts only when the dashboard was closed. It clears the closed flag, redisplays the form, and
    ''' then runs a full refresh with an empty entry ID so the refresh is not filtered by record.
    ''' RedisplayAll runs first because RefreshPersonalDashboard exits while panelDashboard is not
    ''' visible.
    ''' </summary>
    Public Sub ShowDashboard(ByVal mainform As DbmainFrm)
        ' With On Error Resume Next, a failing statement is skipped and execution continues, so
        ' none of these subs raise errors to their callers.
        On Error Resume Next

        If mainform.PBViewSettings.DashboardIsClosed Then
            mainform.PBViewSettings.DashboardIsClosed = False
            mainform.RedisplayAll(True)
            RefreshPersonalDashboard(mainform, "")
        End If
    End Sub

    ''' <summary>
    ''' Reloads panel 0 every time it passes the filters. Panel 1 is reloaded only when panel 1
    ''' shows folders or mailing lists. For example, with DashboardPanel1 = "contactcats" only panel
    ''' 0 is rebuilt.
    ''' </summary>
    Public Sub myRefreshPersonalDashboardPanelFolders(ByVal mainform As DbmainFrm, Optional ByVal sEntryID As String = "")
        On Error Resume Next
        Dim bReload As Boolean = False
        Dim bReloadFolder As Boolean = False

        'prevent event from happening when operations are disabled
        If mainform.panelDashboard.Visible = False Then Exit Sub

        ' An empty sEntryID means an unconditional refresh. A non-empty one refreshes only when it
        ' equals the record on screen. A change to record X while the dashboard shows record Y is
        ' therefore ignored.
        If String.IsNullOrEmpty(sEntryID) Then
            'refresh 
        Else
            'only refresh if it matches the record
            If sEntryID <> mainform.DashboardLoadedRecordID Then Exit Sub
        End If

        ' Set unconditionally, so the combined test below always passes and panel 0 is always
        ' reloaded here.
        bReload = True
        If gPBUserSettings.DashboardPanel1 = "contactfolders" Then
            bReloadFolder = True
        ElseIf gPBUserSettings.DashboardPanel1 = "contactmailinglist" Then
            bReloadFolder = True
        End If

        If bReload OrElse bReloadFolder Then
            ' The omitted optional arguments leave panel 2 unflagged and sParam empty.
            Dashboard_LoadData(mainform, bReload, bReloadFolder, , )
        End If
    End Sub

    ''' <summary>
    ''' Same visibility and record filter as the other refresh subs, but it flags only panel 0 for
    ''' reload.
    ''' </summary>
    Public Sub myRefreshPersonalDashboardPanel0(ByVal mainform As DbmainFrm, Optional ByVal sEntryID As String = "")
        On Error Resume Next

        'prevent event from happening when operations are disabled
        If mainform.panelDashboard.Visible = False Then Exit Sub

        If String.IsNullOrEmpty(sEntryID) Then
            'refresh 
        Else
            'only refresh if it matches the record
            If sEntryID <> mainform.DashboardLoadedRecordID Then Exit Sub
        End If

        Dashboard_LoadData(mainform, True, , , )
    End Sub
    ''' <summary>
    ''' Reloads panel 1 only when its current view matches htmlCommand. For example, htmlCommand
    ''' "contactcats" does nothing while panel 1 shows "contactfolders".
    ''' </summary>
    Public Sub myRefreshPersonalDashboardPanel1(ByVal mainform As DbmainFrm, ByVal htmlCommand As String, Optional ByVal sEntryID As String = "")
        On Error Resume Next

        'prevent event from happening when operations are disabled
        If mainform.panelDashboard.Visible = False Then Exit Sub

        If String.IsNullOrEmpty(sEntryID) Then
            'refresh 
        Else
            'only refresh if it matches the record
            If sEntryID <> mainform.DashboardLoadedRecordID Then Exit Sub
        End If

        If gPBUserSettings.DashboardPanel1 = htmlCommand Then
            Dashboard_LoadData(mainform, , True, , )
        End If
    End Sub

    ''' <summary>
    ''' Panel 2 counterpart of the panel 1 refresh: it reloads panel 2 only when DashboardPanel2
    ''' equals htmlCommand and the record filter passes.
    ''' </summary>
    Public Sub RefreshPersonalDashboardPanel2(ByVal mainform As DbmainFrm, ByVal htmlCommand As String, Optional ByVal sEntryID As String = "")
        On Error Resume Next

        'prevent event from happening when operations are disabled
        If mainform.panelDashboard.Visible = False Then Exit Sub

        If String.IsNullOrEmpty(sEntryID) Then
            'refresh 
        Else
            'only refresh if it matches the record
            If sEntryID <> mainform.DashboardLoadedRecordID Then Exit Sub
        End If

        If gPBUserSettings.DashboardPanel2 = htmlCommand Then
            Dashboard_LoadData(mainform, , , True, )
        End If
    End Sub

    ''' <summary>
    ''' Flags all three panels, so every visible view is rebuilt for the current record.
    ''' </summary>
    Public Sub RefreshPersonalDashboard(ByVal mainform As DbmainFrm, Optional ByVal sEntryID As String = "")
        On Error Resume Next

        'prevent event from happening when operations are disabled
        If mainform.panelDashboard.Visible = False Then Exit Sub

        If String.IsNullOrEmpty(sEntryID) Then
            'refresh 
        Else
            'only refresh if it matches the record
            If sEntryID <> mainform.DashboardLoadedRecordID Then Exit Sub
        End If

        Dashboard_LoadData(mainform, True, True, True, )
    End Sub

    ''' <summary>
    ''' Runs before every load. It moves the single browser of panels 1 and 2 into whichever tab is
    ''' now selected in its tab control, so switching tabs still shows content. It also pins the
    ''' close button to the panel's right edge.
    ''' </summary>
    Public Sub mySetupDashboard(ByVal mainform As DbmainFrm)
        On Error Resume Next

        mainform.rbWebDashboard0.BorderStyle = BorderStyle.None

        ' When the browser already sits in the selected tab, nothing is moved. Otherwise it is
        ' detached from its old parent before being added, because a control can have only one
        ' parent.
        If mainform.rbWebDashboard1.Parent IsNot mainform.TabControlDash1.SelectedTab Then
            If Not mainform.rbWebDashboard1.Parent Is Nothing Then
                mainform.rbWebDashboard1.Parent.Controls.Remove(mainform.rbWebDashboard1)
            End If
            mainform.TabControlDash1.SelectedTab.Controls.Add(mainform.rbWebDashboard1)
        End If
        mainform.rbWebDashboard1.BorderStyle = BorderStyle.None

        If mainform.rbWebDashboard2.Parent IsNot mainform.TabControlDash2.SelectedTab Then
            If Not mainform.rbWebDashboard2.Parent Is Nothing Then
                mainform.rbWebDashboard2.Parent.Controls.Remove(mainform.rbWebDashboard2)
            End If
            mainform.TabControlDash2.SelectedTab.Controls.Add(mainform.rbWebDashboard2)
        End If
        mainform.rbWebDashboard2.BorderStyle = BorderStyle.None

        ' Right-aligns the button. For example, a 600-pixel panel and a 24-pixel button give Left
        ' = 576.
        mainform.btnDashClose.Left = mainform.panelDashboard.Width - mainform.btnDashClose.Width
    End Sub

    ''' <summary>
    ''' True only for an exact, case-sensitive match of the panel 1 setting. The two predicates
    ''' below follow the same rule for their own values.
    ''' </summary>
    Public Function IsDashboardPanel1_Cats() As Boolean
        Return (gPBUserSettings.DashboardPanel1 = "contactcats")
    End Function

    Public Function IsDashboardPanel1_Folders() As Boolean
        Return (gPBUserSettings.DashboardPanel1 = "contactfolders")
    End Function

    Public Function IsDashboardPanel1_MailingLists() As Boolean
        Return (gPBUserSettings.DashboardPanel1 = "contactmailinglist")
    End Function

    ''' <summary>
    ''' Central loader called by every refresh and command path. Each flag picks a panel to rebuild,
    ''' but a change of record forces all three. Panel content comes from the Panel0/1/2 procs,
    ''' which fetch HTML and write it into the matching browser.
    ''' </summary>
    Public Sub Dashboard_LoadData( _
        ByVal mainform As DbmainFrm, _
        Optional ByVal bReload_Panel0 As Boolean = False, _
        Optional ByVal bReload_Panel1 As Boolean = False, _
        Optional ByVal bReload_Panel2 As Boolean = False, _
        Optional ByVal sParam As String = "")
        On Error Resume Next
        Dim sID As String = ""

        ' Setup runs first so the panel 1 and panel 2 browsers are in their selected tabs before
        ' anything is written to them.
        mySetupDashboard(mainform)

        ' If the record in the ID text box differs from the one on screen, all three panels are
        ' reloaded whatever the caller asked for. Otherwise panels not flagged would keep showing
        ' the previous contact.
        sID = mainform.txtDashboardRecordID.Text
        If sID <> mainform.DashboardLoadedRecordID Then
            bReload_Panel0 = True
            bReload_Panel1 = True
            bReload_Panel2 = True
        End If

        If bReload_Panel0 OrElse bReload_Panel1 OrElse bReload_Panel2 Then
            ' Loading requires a valid, non-null GUID. Any other text, including an empty box,
            ' clears all three browsers and resets the title bar to its default.
            If AccGuidHelper.IsValidGuidAndNotNullGuid(sID, "B") Then
                'ok
            Else
                ' Storing the rejected ID as the loaded record means a repeated call with the same
                ' text no longer counts as a record change.
                mainform.DashboardLoadedRecordID = sID
                mySetDashboardTitleBar(mainform, "")

                mainform.rbWebDashboard0.WriteWebBrowser2("")
                mainform.rbWebDashboard1.WriteWebBrowser2("")
                mainform.rbWebDashboard2.WriteWebBrowser2("")
                Exit Sub
            End If

            ' Panel0_ContactInfoNet is where DashboardLoadedRecordID is updated for a valid ID. A
            ' record change always flags panel 0, so the stored ID follows the text box.
            If bReload_Panel0 Then
                Panel0_ContactInfoNet(mainform, sID)
            End If

            If bReload_Panel1 Then
                ' A setting value that matches none of these cases leaves panel 1's browser as it
                ' was.
                Select Case gPBUserSettings.DashboardPanel1
                    Case "contactdatasheet"
                        Panel1_SheetDatas(mainform, sID, gPBUserSettings.HTMLSheetDataOwnerUid)
                    Case "contactmailinglist"
                        Panel1_MailingLists(mainform, sID)
                    Case "contactfolders"
                        Panel1_Folders(mainform, sID)
                    Case "contactrefs"
                        Panel1_ContactReferralLinks(mainform, sID)
                    Case "contactmarketing"
                        Panel1_ContactWebsiteLinks(mainform, sID)
                    Case "contactcats"
                        Panel1_ContactCatLinks(mainform, sID)
                End Select
            End If

            If bReload_Panel2 Then
                ' Panel 2 views selected by the setting. As with panel 1, an unrecognised value
                ' leaves the browser unchanged.
                Select Case gPBUserSettings.DashboardPanel2
                    Case "contactnotes"
                        Panel2_Notes(mainform, sID)
                    Case "contactprinotes"
                        Panel2_PrivateNotes(mainform, sID)
                    Case "contactsentemails"
                        Panel2_SentEmails(mainform, sID)
                    Case "contactactions"
                        Panel2_Calendar(mainform, sID)
                    Case "contactlog"
                        Panel2_ContactLog(mainform, sID)
                    Case "contactpanels"
                        Panel2_ContactPanelsApi(mainform, sID, gPBUserSettings.HTMLPanelID)
                    Case "contactintel"
                        Panel2_Intels(mainform, sID)
                    Case "contactlinks"
                        Panel2_ContactLinks(mainform, sID)
                    Case "contactdoclinks"
                        Panel2_DocLinks(mainform, sID)
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the caption from the contact text. For example, sDocument "Contact A" gives "Contact
    ''' A - Personal Dashboard", and an empty string gives "Personal Dashboard".
    ''' </summary>
    Private Sub mySetDashboardTitleBar(ByVal mainform As DbmainFrm, ByVal sDocument As String)
        On Error Resume Next
        Dim ltitlebar As String = "Personal Dashboard"

        If Not String.IsNullOrEmpty(sDocument) Then ltitlebar = sDocument & " - " & ltitlebar

        mainform.lblDashboardTitleBar.Text = ltitlebar
    End Sub

    ''' <summary>
    ''' Handles commands raised from the panel 0 page, each with an entry ID, a data ID and a free
    ''' parameter. Most cases act only when the entry ID passes IsValidGuid. Unmatched commands do
    ''' nothing, and only setdetails and setlink reload a panel afterwards.
    ''' </summary>
    Public Sub myWebInfo_ExecuteCommand(ByVal mainform As DbmainFrm, ByVal WebCommand As String, ByVal WebEntryID As String, ByVal WebDataID As String, ByVal WebParam As String)
        On Error Resume Next
        Dim lCmd As String = ""
        Dim lEntryID As String = ""
        Dim lDataID As String = ""
        Dim lParam As String = ""

        lCmd = WebCommand
        lEntryID = WebEntryID
        lDataID = WebDataID
        lParam = WebParam

        Select Case lCmd
            Case "contactedit"
                ' The current-contact check matters because the editor receives an empty ID for
                ' the active search result, and the real ID for any other contact.
                If AccGuidHelper.IsValidGuid(lEntryID, "B") Then
                    If lEntryID = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current) Then
                        'if it's the current contact, pass null to the contactedit, otherwise doublecheck on contact save
                        lEntryID = ""
                    End If
                    DbMainModContactEdit.EditContact(mainform, lEntryID)
                End If


            Case "contactreview"
                If AccGuidHelper.IsValidGuid(lEntryID, "B") Then
                    If lEntryID = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current) Then
                        'if it's the current contact, pass null to the contactedit, otherwise doublecheck on contact save
                        lEntryID = ""
                    End If
                    DbMainModContactEdit.ReviewContact(mainform, lEntryID, False)
                End If


            Case "contactmap"
                'show map of this contact address
                If AccGuidHelper.IsValidGuid(lEntryID, "B") Then
                    ' Map and directions use the entry ID for the contact and the data ID for the
                    ' item within it, as the delete and dial cases below do.
                    myWebMap(mainform, 0, lEntryID, lDataID)
                End If

            Case "contactdrive"
                'show directions to this contact address
                If AccGuidHelper.IsValidGuid(lEntryID, "B") Then
                    myWebDirectionsTo(mainform, lEntryID, lDataID)
                End If

            Case "contactaddressdel"
                If AccGuidHelper.IsValidGuid(lEntryID, "B") Then
                    DeleteAddressNew(mainform, lEntryID, lDataID)
                End If

            Case "contactphonedel"
                If AccGuidHelper.IsValidGuid(lEntryID, "B") Then
                    DeletePhoneNew(mainform, lEntryID, lDataID)
                End If

            Case "contactemaildel"
                If AccGuidHelper.IsValidGuid(lEntryID, "B") Then
                    DeleteEmailNew(mainform, lEntryID, lDataID)
                End If

            Case "contactwebdel"
                If AccGuidHelper.IsValidGuid(lEntryID, "B") Then
                    DeleteWebNew(mainform, lEntryID, lDataID)
                End If


            Case "contactdial"
                If AccGuidHelper.IsValidGuid(lEntryID, "B") Then
                    DialContact(mainform, lEntryID, lDataID)
                End If

            Case "contactsendemail"
                If AccGuidHelper.IsValidGuid(lEntryID, "B") Then
                    ' The entry ID only gates this case. The address actually used comes from
                    ' lParam.
                    myExecuteMailtoOne(mainform, lParam, 0)
                End If

            Case "copytoclip"
                If AccGuidHelper.IsValidGuid(lEntryID, "B") Then
                    ' True asks the helper to turn "<cr>" markers in the page text into real line
                    ' breaks.
                    myCopyToClipboard(lParam, True)
                End If

            Case "bingsearch"
                If AccGuidHelper.IsValidGuid(lEntryID, "B") Then
                    ' The query is percent-encoded before it goes into the search address. For
                    ' example, "a b" becomes "a%20b". A blank query opens nothing.
                    Dim searchQuery As String = lParam ' Typically, the search query is passed as a parameter
                    If Not String.IsNullOrWhiteSpace(searchQuery) Then
                        System.Diagnostics.Process.Start($"https://www.bing.com/search?q={Uri.EscapeDataString(searchQuery)}")
                    End If
                End If

            Case "googlesearch"
                If AccGuidHelper.IsValidGuid(lEntryID, "B") Then
                    Dim searchQuery As String = lParam ' Typically, the search query is passed as a parameter
                    If Not String.IsNullOrWhiteSpace(searchQuery) Then
                        System.Diagnostics.Process.Start($"https://www.google.com/search?q={Uri.EscapeDataString(searchQuery)}")
                    End If
                End If

            Case "setdetails"
                ' Val reads a leading number, so "0", "" or non-numeric text give False and "1"
                ' gives True. Panel 0 is then reloaded because these toggles are passed to
                ' GetContactInfo.
                gPBUserSettings.DashboardContactDetailsOn = If(Val(lParam) = 0, False, True)
                Dashboard_LoadData(mainform, True, , , )
            Case "setlink"
                gPBUserSettings.DashboardContactLinksOn = If(Val(lParam) = 0, False, True)
                Dashboard_LoadData(mainform, True, , , )

            Case "openhyperlink"
                ' Open the link
                If Not String.IsNullOrWhiteSpace(lParam) Then
                    ' Goes through myOpenHyperlink, which accepts only a web-style address.
                    myOpenHyperlink(lParam)
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Handles commands raised from the panel 1 page. bReload starts True and only the editing
    ''' cases clear it. View switches, dsuser, dsselect and any unmatched command therefore end in a
    ''' panel 1 reload.
    ''' </summary>
    Public Sub myWebDatasheet_ExecuteCommand(ByVal mainform As DbmainFrm, ByVal WebCommand As String, ByVal WebEntryID As String, ByVal WebDataID As String, ByVal WebParam As String)
        On Error Resume Next
        Dim lCmd As String = ""
        Dim lEntryID As String = ""
        Dim lDataID As String = ""
        Dim lParam As String = ""

        lCmd = WebCommand
        lEntryID = WebEntryID
        lDataID = WebDataID
        lParam = WebParam
        Dim bReload As Boolean = True

        Select Case lCmd
            Case "contactdatasheet", "contactmailinglist", "contactfolders", "contactcats"
                ' The new view takes effect through the Select Case on DashboardPanel1 in
                ' Dashboard_LoadData during the reload at the end.
                gPBUserSettings.DashboardPanel1 = lCmd
            Case "dsedit"
                bReload = False
                EditContactDataSheet(mainform, lDataID)
            Case "dsuser"
                ' Sets the owner passed to Panel1_SheetDatas, so the following reload shows that
                ' user's data sheet.
                gPBUserSettings.HTMLSheetDataOwnerUid = lDataID
            ' No action of its own; the command just triggers the reload.
            Case "dsselect"

            Case "editmailing"
                bReload = False
                EditContactMailingListsNet(mainform)

            Case "editfolders"
                bReload = False
                ContactAddToPBNet(mainform)

            Case "editcats"
                bReload = False
                ContactAddToCatsNet(mainform)

            Case "editwebsitecontactlinks"
                ' The link to edit is named by the data ID, while the contact must be a valid,
                ' non-null GUID.
                Dim linkID As String = lDataID
                bReload = False
                If AccGuidHelper.IsValidGuidAndNotNullGuid(lEntryID, "B") Then
                    myEditWebsiteContactLinks(mainform, lEntryID, linkID, False)
                End If

            Case "newreferrallink"
                bReload = False
                If AccGuidHelper.IsValidGuidAndNotNullGuid(lEntryID, "B") Then
                    myNewReferralLink(mainform, lEntryID)
                End If

            Case "referrallinkfind"
                bReload = False
                ' On success the dashboard is only reopened; ShowDashboard refreshes only when it
                ' was closed. On failure a message is shown. Either way no panel 1 reload follows.
                If SelectContact(mainform, lDataID, True) Then
                    ShowDashboard(mainform)
                Else
                    oaMsgBox(mainform, "Unable to locate the contact.", "")
                End If

            Case "referrallinkdelete"
                bReload = False
                If AccGuidHelper.IsValidGuidAndNotNullGuid(lEntryID, "B") Then
                    myDeleteReferralLink(mainform, lEntryID)
                End If

            Case "openhyperlink"
                ' Open the link
                If Not String.IsNullOrWhiteSpace(lParam) Then
                    myOpenHyperlink(lParam)
                End If

        End Select

        ' Only panel 1 is flagged, but if the selected record changed during an action,
        ' Dashboard_LoadData still rebuilds all three panels.
        If bReload Then Dashboard_LoadData(mainform, , True, , lParam)
    End Sub

    ''' <summary>
    ''' Handles commands raised from the panel 2 page. bReload starts True. Editor and file commands
    ''' clear it, and the Case Else clears it for unmatched commands, unlike the panel 1 handler.
    ''' bGoodFlag receives an extra result from the task and appointment editors.
    ''' </summary>
    Public Sub myWebNotation_ExecuteCommand(ByVal mainform As DbmainFrm, ByVal WebCommand As String, ByVal WebEntryID As String, ByVal WebDataID As String, ByVal WebParam As String)
        Dim bGoodFlag As Boolean
        On Error Resume Next
        Dim lCmd As String = ""
        Dim lEntryID As String = ""
        Dim lDataID As String = ""
        Dim lParam As String = ""
        Dim lThisFile As String = ""

        lCmd = WebCommand
        lEntryID = WebEntryID
        lDataID = WebDataID
        lParam = WebParam
        Dim bFound As Boolean
        Dim bReload As Boolean = True

        Select Case lCmd
            Case "contactactions", "contactnotes", "contactprinotes", "contactpanels", "contactlinks", "contactlog", "contactdoclinks", "contactintel"
                ' The new view is picked up by the Select Case on DashboardPanel2 during the
                ' reload at the end.
                gPBUserSettings.DashboardPanel2 = lCmd


            Case "editlogs"
                bReload = False
                If AccGuidHelper.IsValidGuidAndNotNullGuid(lEntryID, "B") Then
                    If lEntryID = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current) Then
                        'if it's the current contact, pass null to the contactedit, otherwise doublecheck on contact save
                        lEntryID = ""
                    End If
                    DbMainModContactEditLogs.EditContactLogs(mainform, lEntryID)
                End If

            Case "editintels"
                bReload = False
                If AccGuidHelper.IsValidGuidAndNotNullGuid(lEntryID, "B") Then
                    If lEntryID = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current) Then
                        'if it's the current contact, pass null to the contactedit, otherwise doublecheck on contact save
                        lEntryID = ""
                    End If
                    DbMainModContactEditIntels.EditContactIntels(mainform, lEntryID)
                End If

            Case "editlinks"
                bReload = False
                If AccGuidHelper.IsValidGuidAndNotNullGuid(lEntryID, "B") Then
                    If lEntryID = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current) Then
                        'if it's the current contact, pass null to the contactedit, otherwise doublecheck on contact save
                        lEntryID = ""
                    End If
                    DbMainModContactEditLinks.EditContactLinks(mainform, lEntryID)
                End If

            Case "editdoclinks"
                bReload = False
                If AccGuidHelper.IsValidGuidAndNotNullGuid(lEntryID, "B") Then
                    If lEntryID = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current) Then
                        'if it's the current contact, pass null to the contactedit, otherwise doublecheck on contact save
                        lEntryID = ""
                    End If
                    DbMainModContactEditDocLinks.EditContactDocLinks(mainform, lEntryID)
                End If
            Case "editfields"
                bReload = False
                If AccGuidHelper.IsValidGuidAndNotNullGuid(lEntryID, "B") Then
                    If lEntryID = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current) Then
                        'if it's the current contact, pass null to the contactedit, otherwise doublecheck on contact save
                        lEntryID = ""
                    End If
                    DbMainModContactEdit.EditContact(mainform, lEntryID)
                End If

            ' bReload stays True, so panel 2 is reloaded whether or not the search succeeds. The
            ' contact is selected and the dashboard reopened only on success.
            Case "findeids"
                'search for any Contact Links, find matches and display results
                ' in NET, this routine is not designed to ignore mainforms not able to be multi-searched
                '    (because the NET version only needs a single result area)
                If mySearchForContactLinks(mainform, lEntryID, "Contact Links") = CloseMatchSearchResultsEnum.SearchForCloseMatchContactLinks_Success Then
                    SelectContactInSR(mainform, lEntryID)
                    ShowDashboard(mainform)
                End If


            Case "acttoday"
                bReload = False
                ShowActionsDay(mainform)

            Case "actdate"
                bReload = False
                ShowActionsDate(mainform, lParam)

            Case "actuser"
                ' Sets the user whose actions Panel2_Calendar shows in the reload that follows.
                gPBUserSettings.HTMLActionUid = lDataID

            Case "calnewitem"
                ' Panel 2 always reloads afterwards, whatever the dialog returns.
                NewActionNet(mainform)

            Case "taskedit"
                ' Reload happens only when the calendar feature is enabled, the editor returns
                ' Accepted and bGoodFlag comes back True. For example, Accepted with bGoodFlag
                ' False skips the reload, and so does any other return.
                If gFeatureStatus.IsCalContactDisabled Then
                    bReload = False
                ElseIf EditTaskNet(mainform, lDataID, bGoodFlag) = AcceptedFlag.Accepted Then
                    If bGoodFlag = False Then bReload = False
                Else
                    bReload = False
                End If

            Case "apptedit"
                ' Same reload rule as taskedit, applied to the appointment editor.
                If gFeatureStatus.IsCalContactDisabled Then
                    bReload = False
                ElseIf EditApptNet(mainform, lDataID, bGoodFlag) = AcceptedFlag.Accepted Then
                    If bGoodFlag = False Then bReload = False

                Else
                    bReload = False
                End If

            Case "editnotes"
                bReload = False
                If AccGuidHelper.IsValidGuid(lEntryID, "B") Then

                    If lEntryID = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current) Then
                        'if it's the current contact, pass null to the contactedit, otherwise doublecheck on contact save
                        lEntryID = ""
                    End If
                    DbMainModContactEdit.EditContact(mainform, lEntryID)
                End If

            Case "editprinotes"
                bReload = False
                If AccGuidHelper.IsValidGuid(lEntryID, "B") Then
                    If lEntryID = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current) Then
                        'if it's the current contact, pass null to the contactedit, otherwise doublecheck on contact save
                        lEntryID = ""
                    End If
                    DbMainModContactEdit.EditContact(mainform, lEntryID)
                End If


            Case "contactshowpanel"
                ' Sets the panel ID given to Panel2_ContactPanelsApi during the reload.
                gPBUserSettings.HTMLPanelID = lDataID


            ' The data ID carries the folder and lParam carries the file name. They are joined
            ' with one backslash, which is added only when the folder lacks it; an empty folder
            ' leaves the bare file name. For example, "C:\Docs" and "a%20b.txt" give "C:\Docs\a
            ' b.txt".
            Case "docopenfile"
                ' Open the file
                bReload = False
                lThisFile = lDataID


                If lThisFile.Length > 0 AndAlso Not lThisFile.EndsWith("\") Then
                    lThisFile &= "\"
                End If
                lThisFile &= lParam  'this is the file name
                'note that the textfield for the hyperlink has had the string "%20" substituted for a space
                'REVERSE this substitution here
                lThisFile = lThisFile.Replace("%20", " ")

                Dim lclsShell As New clsShellExec3()
                lclsShell.ShellExecuteOpen2(lThisFile, "", "")

            ' Opens the folder itself. The same trailing-backslash and "%20" handling apply, but
            ' no file name is appended.
            Case "docopenpath"
                ' Open the file
                bReload = False
                'this is the file PATH (no filename)
                lThisFile = lDataID

                If lThisFile.Length > 0 AndAlso Not lThisFile.EndsWith("\") Then
                    lThisFile &= "\"
                End If
                'note that the textfield for the hyperlink has had the string "%20" substituted for a space
                'REVERSE this substitution here
                lThisFile = lThisFile.Replace("%20", " ")

                Dim lclsShell As New clsShellExec3()
                lclsShell.ShellExecuteOpen2(lThisFile, "", "")

            Case "contactlinkfind"
                bReload = False
                ' Unlike the other lookups, this does not go through the panel 2 reload; the
                ' dashboard is reopened only when the contact is found.
                bFound = SelectContact(mainform, lDataID, True)
                If bFound Then
                    ShowDashboard(mainform)
                Else
                    oaMsgBox(mainform, "Unable to locate the contact.", "")
                End If


            Case "showbouncedemaildetail"
                bReload = False
                myShowBouncedEmailDetail(mainform, lDataID)


            Case "viewsentemail"
                bReload = False
                myViewSentEmail(mainform, lDataID)


            Case "openhyperlink"
                ' Open the link
                If Not String.IsNullOrWhiteSpace(lParam) Then
                    myOpenHyperlink(lParam)
                End If

            ' Unrecognised commands leave every panel as it is.
            Case Else
                bReload = False
        End Select

        If bReload Then
            ' lParam is passed along, but only panel 2 is flagged. A record change still forces
            ' all three panels.
            Dashboard_LoadData(mainform, , , True, lParam)
        End If

    End Sub


    ''' <summary>
    ''' The clipboard is cleared before the length test, so an empty string leaves the clipboard
    ''' empty rather than keeping its old contents.
    ''' </summary>
    Private Sub myCopyToClipboard(ByVal sData As String, ByVal bConvertCR As Boolean)
        On Error Resume Next

        My.Computer.Clipboard.Clear()
        If sData.Length > 0 Then
            If bConvertCR Then
                sData = sData.Replace("<cr>", Environment.NewLine)
            End If

            My.Computer.Clipboard.SetText(sData)
        End If

    End Sub

    Private Sub myOpenHyperlink(ByVal sLink As String)
        On Error Resume Next
        Dim lUri As Uri = Nothing
        Dim sText As String = sLink.Trim()

        If Not (Uri.TryCreate(sText, UriKind.Absolute, lUri) AndAlso myIsWebScheme(lUri)) Then
            'links stored without a scheme (e.g. www.example.com) are opened as web addresses
            If Not (Uri.TryCreate("http://" & sText, UriKind.Absolute, lUri) AndAlso lUri.Host.Length > 0) Then Exit Sub
        End If

        System.Diagnostics.Process.Start(lUri.AbsoluteUri)
    End Sub

    ''' <summary>
    ''' Allows exactly four schemes: http, https, ftp and mailto.
    ''' </summary>
    Private Function myIsWebScheme(ByVal lUri As Uri) As Boolean
        Return lUri.Scheme = Uri.UriSchemeHttp OrElse lUri.Scheme = Uri.UriSchemeHttps OrElse
            lUri.Scheme = Uri.UriSchemeFtp OrElse lUri.Scheme = Uri.UriSchemeMailto
    End Function


#Region "Panel1 Proc"
    ''' <summary>
    ''' Shared pattern for each Panel proc. It fetches HTML from ApiDashboardHtml and shows the
    ''' error text when the result is Nothing. It substitutes "Permission denied" when access is
    ''' refused and no HTML was returned. An exception shows its own text. The outcome is always
    ''' written to the panel's browser.
    ''' </summary>
    Private Sub Panel1_ContactWebsiteLinks(ByVal mainform As DbmainFrm, ByVal sEntryID As String)
        Dim sHTML As String

        Try
            Dim sError = ""
            Dim result = ApiDashboardHtml.GetWebsiteLinks(sEntryID, sError)

            If Not (result Is Nothing) Then
                sHTML = result.Html

                If result.PermissionDenied AndAlso String.IsNullOrWhiteSpace(sHTML) Then
                    sHTML = "Permission denied"
                End If
            Else
                sHTML = sError
            End If
        Catch ex As Exception
            sHTML = ex.ToString()
        End Try

        mainform.rbWebDashboard1.WriteWebBrowser2(sHTML)
    End Sub

    ''' <summary>
    ''' Referral links view for panel 1. It follows the shared pattern, reading its HTML from
    ''' GetReferralLinks.
    ''' </summary>
    Private Sub Panel1_ContactReferralLinks(ByVal mainform As DbmainFrm, ByVal sEntryID As String)
        Dim sHTML As String

        Try
            Dim sError = ""
            Dim result = ApiDashboardHtml.GetReferralLinks(sEntryID, sError)

            If Not (result Is Nothing) Then
                sHTML = result.Html

                If result.PermissionDenied AndAlso String.IsNullOrWhiteSpace(sHTML) Then
                    sHTML = "Permission denied"
                End If
            Else
                sHTML = sError
            End If
        Catch ex As Exception
            sHTML = ex.ToString()
        End Try

        mainform.rbWebDashboard1.WriteWebBrowser2(sHTML)
    End Sub

#End Region

#Region "Panel2 Proc"
    ''' <summary>
    ''' Falls back to the current user when HTMLActionUid is not a valid GUID, and stores that
    ''' fallback in the setting. The 24-hour clock choice comes from the calendar settings rather
    ''' than the dashboard settings.
    ''' </summary>
    Private Sub Panel2_Calendar(ByVal mainform As DbmainFrm, ByVal sEntryID As String)
        Dim sHTML As String

        Try
            Dim sError = ""

            If Not (AccGuidHelper.IsValidGuid(gPBUserSettings.HTMLActionUid, "B")) Then
                gPBUserSettings.HTMLActionUid = mainform.CurrentUserID
            End If


            Dim result = ApiDashboardHtml.GetCalendar(sEntryID, gPBUserSettings.HTMLActionUid, gCalUserSettings.Show24HourClock, sError)

            If Not (result Is Nothing) Then
                sHTML = result.Html

                If result.PermissionDenied AndAlso String.IsNullOrWhiteSpace(sHTML) Then
                    sHTML = "Permission denied"
                End If
            Else
                sHTML = sError
            End If
        Catch ex As Exception
            sHTML = ex.ToString()
        End Try

        mainform.rbWebDashboard2.WriteWebBrowser2(sHTML)
    End Sub

    ''' <summary>
    ''' Sent email view for panel 2, written to the second browser like every other panel 2 proc.
    ''' </summary>
    Private Sub Panel2_SentEmails(ByVal mainform As DbmainFrm, ByVal sEntryID As String)
        Dim sHTML As String

        Try
            Dim sError = ""
            Dim result = ApiDashboardHtml.GetSentEmails(sEntryID, True, sError)

            If Not (result Is Nothing) Then
                sHTML = result.Html

                If result.PermissionDenied AndAlso String.IsNullOrWhiteSpace(sHTML) Then
                    sHTML = "Permission denied"
                End If
            Else
                sHTML = sError
            End If
        Catch ex As Exception
            sHTML = ex.ToString()
        End Try

        mainform.rbWebDashboard2.WriteWebBrowser2(sHTML)
    End Sub

    ''' <summary>
    ''' Contact log view for panel 2, using the same result and error handling as the rest.
    ''' </summary>
    Private Sub Panel2_ContactLog(ByVal mainform As DbmainFrm, ByVal sEntryID As String)
        Dim sHTML As String

        Try
            Dim sError = ""
            Dim result = ApiDashboardHtml.GetLogs(sEntryID, True, sError)

            If (Not (result Is Nothing)) Then
                sHTML = result.Html

                If result.PermissionDenied AndAlso String.IsNullOrWhiteSpace(sHTML) Then
                    sHTML = "Permission denied"
                End If
            Else
                sHTML = sError
            End If
        Catch ex As Exception
            sHTML = ex.ToString()
        End Try

        mainform.rbWebDashboard2.WriteWebBrowser2(sHTML)
    End Sub
    ''' <summary>
    ''' Shared notes for the contact. The private notes proc below calls GetMyNotes instead.
    ''' </summary>
    Private Sub Panel2_Notes(ByVal mainform As DbmainFrm, ByVal sEntryID As String)
        Dim sHTML As String

        Try
            Dim sError = ""
            Dim result = ApiDashboardHtml.GetNotes(sEntryID, sError)

            If Not (result Is Nothing) Then
                sHTML = result.Html

                If result.PermissionDenied AndAlso String.IsNullOrWhiteSpace(sHTML) Then
                    sHTML = "Permission denied"
                End If
            Else
                sHTML = sError
            End If
        Catch ex As Exception
            sHTML = ex.ToString()
        End Try

        mainform.rbWebDashboard2.WriteWebBrowser2(sHTML)
    End Sub

    ''' <summary>
    ''' Private notes view, chosen by "contactprinotes" in DashboardPanel2.
    ''' </summary>
    Private Sub Panel2_PrivateNotes(ByVal mainform As DbmainFrm, ByVal sEntryID As String)
        Dim sHTML As String

        Try
            Dim sError = ""
            Dim result = ApiDashboardHtml.GetMyNotes(sEntryID, sError)

            If Not (result Is Nothing) Then
                sHTML = result.Html

                If result.PermissionDenied AndAlso String.IsNullOrWhiteSpace(sHTML) Then
                    sHTML = "Permission denied"
                End If
            Else
                sHTML = sError
            End If
        Catch ex As Exception
            sHTML = ex.ToString()
        End Try

        mainform.rbWebDashboard2.WriteWebBrowser2(sHTML)
    End Sub

    ''' <summary>
    ''' Document links view, whose page raises the docopenfile and docopenpath commands handled
    ''' above.
    ''' </summary>
    Private Sub Panel2_DocLinks(ByVal mainform As DbmainFrm, ByVal sEntryID As String)
        Dim sHTML As String

        Try
            Dim sError = ""
            Dim result = ApiDashboardHtml.GetDocLinks(sEntryID, True, sError)

            If Not (result Is Nothing) Then
                sHTML = result.Html

                If result.PermissionDenied AndAlso String.IsNullOrWhiteSpace(sHTML) Then
                    sHTML = "Permission denied"
                End If
            Else
                sHTML = sError
            End If
        Catch ex As Exception
            sHTML = ex.ToString()
        End Try

        mainform.rbWebDashboard2.WriteWebBrowser2(sHTML)
    End Sub
    ''' <summary>
    ''' Contact links view, whose page can raise contactlinkfind and findeids.
    ''' </summary>
    Private Sub Panel2_ContactLinks(ByVal mainform As DbmainFrm, ByVal sEntryID As String)
        Dim sHTML As String

        Try
            Dim sError = ""
            Dim result = ApiDashboardHtml.GetContactLinks(sEntryID, sError)

            If Not (result Is Nothing) Then
                sHTML = result.Html

                If result.PermissionDenied AndAlso String.IsNullOrWhiteSpace(sHTML) Then
                    sHTML = "Permission denied"
                End If
            Else
                sHTML = sError
            End If
        Catch ex As Exception
            sHTML = ex.ToString()
        End Try

        mainform.rbWebDashboard2.WriteWebBrowser2(sHTML)
    End Sub

    ''' <summary>
    ''' Shown for the "contactintel" setting, with its HTML taken from GetNotations.
    ''' </summary>
    Private Sub Panel2_Intels(ByVal mainform As DbmainFrm, ByVal sEntryID As String)
        Dim sHTML As String

        Try
            Dim sError = ""
            Dim result = ApiDashboardHtml.GetNotations(sEntryID, True, sError)

            If Not (result Is Nothing) Then
                sHTML = result.Html

                If result.PermissionDenied AndAlso String.IsNullOrWhiteSpace(sHTML) Then
                    sHTML = "Permission denied"
                End If
            Else
                sHTML = sError
            End If
        Catch ex As Exception
            sHTML = ex.ToString()
        End Try

        mainform.rbWebDashboard2.WriteWebBrowser2(sHTML)
    End Sub
    ''' <summary>
    ''' sPanelID comes from HTMLPanelID, which the contactshowpanel command sets before the reload.
    ''' </summary>
    Private Sub Panel2_ContactPanelsApi(ByVal mainform As DbmainFrm, ByVal sEntryID As String, ByVal sPanelID As String)
        Dim sHTML As String = ""

        Try
            Dim sError = ""
            Dim result = ApiDashboardHtml.GetCustoms(sEntryID, sPanelID, sError)

            If Not (result Is Nothing) Then
                sHTML = result.Html

                If result.PermissionDenied AndAlso String.IsNullOrWhiteSpace(sHTML) Then
                    sHTML = "Permission denied"
                End If
            Else
                sHTML = sError
            End If
        Catch ex As Exception
            sHTML = ex.ToString()
        End Try

        mainform.rbWebDashboard2.WriteWebBrowser2(sHTML)
    End Sub
    ''' <summary>
    ''' Categories view for panel 1, chosen by "contactcats".
    ''' </summary>
    Private Sub Panel1_ContactCatLinks(ByVal mainform As DbmainFrm, ByVal sEntryID As String)
        Dim sHTML As String

        Try
            Dim sError = ""
            Dim result = ApiDashboardHtml.GetCatLinks(sEntryID, sError)

            If Not (result Is Nothing) Then
                sHTML = result.Html

                If result.PermissionDenied AndAlso String.IsNullOrWhiteSpace(sHTML) Then
                    sHTML = "Permission denied"
                End If
            Else
                sHTML = sError
            End If
        Catch ex As Exception
            sHTML = ex.ToString()
        End Try

        mainform.rbWebDashboard1.WriteWebBrowser2(sHTML)
    End Sub

    ''' <summary>
    ''' sUserID comes from HTMLSheetDataOwnerUid, which the dsuser command sets before the reload.
    ''' </summary>
    Private Sub Panel1_SheetDatas(ByVal mainform As DbmainFrm, ByVal sEntryID As String, ByVal sUserID As String)
        Dim sHTML As String

        Try
            Dim sError = ""
            Dim result = ApiDashboardHtml.GetDataSheet(sEntryID, sUserID, sError)

            If Not (result Is Nothing) Then
                sHTML = result.Html

                If result.PermissionDenied AndAlso String.IsNullOrWhiteSpace(sHTML) Then
                    sHTML = "Permission denied"
                End If
            Else
                sHTML = sError
            End If
        Catch ex As Exception
            sHTML = ex.ToString()
        End Try

        mainform.rbWebDashboard1.WriteWebBrowser2(sHTML)
    End Sub

    ''' <summary>
    ''' Folders view. Its record-filtered refresh goes through
    ''' myRefreshPersonalDashboardPanelFolders.
    ''' </summary>
    Private Sub Panel1_Folders(ByVal mainform As DbmainFrm, ByVal sEntryID As String)
        Dim sHTML As String

        Try
            Dim sError = ""
            Dim result = ApiDashboardHtml.GetFolders(sEntryID, sError)

            If Not (result Is Nothing) Then
                sHTML = result.Html

                If result.PermissionDenied AndAlso String.IsNullOrWhiteSpace(sHTML) Then
                    sHTML = "Permission denied"
                End If
            Else
                sHTML = sError
            End If
        Catch ex As Exception
            sHTML = ex.ToString()
        End Try

        mainform.rbWebDashboard1.WriteWebBrowser2(sHTML)
    End Sub
    ''' <summary>
    ''' Mailing lists view. It is also reloaded by myRefreshPersonalDashboardPanelFolders.
    ''' </summary>
    Private Sub Panel1_MailingLists(ByVal mainform As DbmainFrm, ByVal sEntryID As String)
        Dim sHTML As String

        Try
            Dim sError = ""
            Dim result = ApiDashboardHtml.GetMailingLists(sEntryID, sError)

            If Not (result Is Nothing) Then
                sHTML = result.Html

                If result.PermissionDenied AndAlso String.IsNullOrWhiteSpace(sHTML) Then
                    sHTML = "Permission denied"
                End If
            Else
                sHTML = sError
            End If
        Catch ex As Exception
            sHTML = ex.ToString()
        End Try

        mainform.rbWebDashboard1.WriteWebBrowser2(sHTML)
    End Sub

#End Region

#Region "Panel0 Proc"

    ''' <summary>
    ''' Builds panel 0 and the title bar together. The links and details toggles (set by setlink and
    ''' setdetails), the address format and an inverted key-folders flag are passed to the API. When
    ''' the call throws, the title text stays empty, so the caption falls back to "Personal
    ''' Dashboard".
    ''' </summary>
    Private Sub Panel0_ContactInfoNet(ByVal mainform As DbmainFrm, ByVal sEntryID As String)
        Dim sHTML As String
        Dim sTitlebar As String = ""

        Try
            Dim sError = ""
            Dim result = ApiDashboardHtml.GetContactInfo(sEntryID, gPBUserSettings.DashboardContactLinksOn, gPBUserSettings.DashboardContactDetailsOn, gPBUserSettings.CSZFormat, Not gFeatureStatus.IsDisableKeyFolders, sError)

            If Not (result Is Nothing) Then
                sHTML = result.Html
                sTitlebar = result.TitleBar

                If result.PermissionDenied Then
                    If String.IsNullOrWhiteSpace(sHTML) Then
                        sHTML = "Permission denied"
                    End If

                    If String.IsNullOrWhiteSpace(sTitlebar) Then
                        sTitlebar = "Permission denied"
                    End If
                End If
            Else
                sHTML = sError
                ' A Nothing result puts "Error" in the caption, separate from the error text shown
                ' in the browser.
                sTitlebar = "Error"
            End If
        Catch ex As Exception
            sHTML = ex.ToString()
        End Try

        mainform.rbWebDashboard0.WriteWebBrowser2(sHTML)
        ' The record is marked as loaded even when fetching failed. Later calls for the same ID
        ' therefore do not count as a record change and do not force a full reload.
        mainform.DashboardLoadedRecordID = sEntryID
        mySetDashboardTitleBar(mainform, sTitlebar)
    End Sub

#End Region
End Module
End Namespace
