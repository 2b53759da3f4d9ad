Imports QUAVABEX
Imports QUAVABEX.ApiEmailService

''' <summary>
''' The e-mail marketing jobs through the phone book's own ApiEmailService, console
''' helpers and forms against the stand-in, whose store keeps what would be sent.
''' </summary>
<Collection("StandIn")>
Public Class EmailMarketingTests

    ''' <summary>The "Welcome" document of the stand-in's data file: subject "Welcome, {PNA_First}".</summary>
    Private Const WelcomeDocID As String = "{5d0c6a1e-3f7b-4c2a-9e84-1b2f6d7a9c01}"

    ''' <summary>
    ''' Shared by every test instance: the first constructor run fills it, and each test then reuses
    ''' it as the website and sender for sends, campaigns and searches.
    ''' </summary>
    Private Shared msWebsiteID As String
    Private Shared msVerifiedEmailID As String

    ''' <summary>First-time setup (the setup wizard's save), once: a website and a verified sender.</summary>
    Public Sub New(fixture As StandInFixture)
        ' xUnit builds a new instance for each test, so this guard makes the setup run only once;
        ' later instances return at once because the website ID is already set.
        If msWebsiteID IsNot Nothing Then Return
        Dim req = StandInServer.Req(Of DorvaZa.EmailMarketing.SetupWizardSaveRequest)()
        ' One save asks for both a new website and a new verified sender, and its result object
        ' carries the IDs of both.
        req.IsNewWebsite = True : req.CompanyName = "Mail Test Ltd" : req.IsNewVerifiedEmail = True
        req.EmailName = "Mail Tester" : req.EmailAddress = "tester@example.com"
        Dim api As New OaApiClient.EmailMarketing.SetupWizardSave(ApiHttpClient.gApiHttpClient)
        ' DoAction returns 0 on success; any other code fails the test before the IDs are read.
        Assert.Equal(0, api.DoAction(req))
        msWebsiteID = api.ResultObject.SavedWebsiteID
        msVerifiedEmailID = api.ResultObject.SavedVerifiedEmailID
        ' The sender must be verified before any test sends from it, and VerifyByLink returns an
        ' empty string only when the senders list reports it verified.
        Assert.Equal("", VerifyByLink(msVerifiedEmailID))
    End Sub

    ''' <summary>
    ''' Sends the verification e-mail as the console's "Send Verify" does, then opens the link in it
    ''' as its recipient would; returns the verified address's console error, if any.
    ''' </summary>
    Private Shared Function VerifyByLink(sVerifiedEmailID As String) As String
        Dim ws As New ApiSendVerifyEmail
        ' The verification send needs the website as well as the sender; a non-zero return, or
        ' IsEmailSent being False, fails with the service's own message.
        Assert.Equal(0, ws.SendVerifyEmail(sVerifiedEmailID, msWebsiteID))
        Assert.True(ws.IsEmailSent, ws.EmailSentMessage)
        ' Of the kept messages, takes the newest one whose SentEmailType is 2; Last throws if no
        ' such message was kept.
        Dim sBody As String = ApiServer.Em.Sent.Values.Last(Function(m) m.SentEmailType = 2).Body
        Using web As New Net.WebClient
            web.DownloadString(Text.RegularExpressions.Regex.Match(sBody, "http://\S+").Value)
        End Using
        ' The senders list is read again after the click so the flag reflects the saved state;
        ' Single throws if the ID is missing or listed twice.
        Dim oList = ApiEVerifiedEmailList.GetVerifiedEmailListAccessSendAsList()
        Return If(oList.Single(Function(v) v.VerifiedEmailID = sVerifiedEmailID).IsVerified, "", "not verified")
    End Function

    <Fact>
    Public Sub SingleEmailIsSentToTheContact()
        Dim sEid As String = NewContact("Ann", "Single", sEmail:="ann.single@example.com")
        Dim ws As New ApiSendSingleEmail
        Assert.Equal(0, ws.SendEmail(sEid, msVerifiedEmailID, msWebsiteID, WelcomeDocID))
        Assert.True(ws.IsEmailSent, ws.EmailSentMessage)

        ' What went out: the chosen document, from the chosen sender, to Ann's address.
        Dim sent = ApiServer.Em.Sent(ws.SentEmailID)
        ' The sent record is looked up by the SentEmailID the service returned, and the arrays are
        ' compared in order, so one assertion covers entry, document, sender and recipient.
        Assert.Equal({sEid, WelcomeDocID, "tester@example.com", "ann.single@example.com"}, {sent.EntryID, sent.DocID, sent.FromAddress, sent.ToAddress})
    End Sub

    <Fact>
    Public Sub ConsolesDeleteAndUndelete()
        ' MARKETING > Console > Campaigns, and its Verified Emails console.
        Dim rqQuick = Req(Of DorvaZa.ESendCampaign.CreateQuickRequest)()
        ' A quick campaign needs a website, a sender and a merge document, here the shared ones
        ' from setup.
        rqQuick.Name = "Console test" : rqQuick.WebsiteID = msWebsiteID : rqQuick.VerifiedEmailID = msVerifiedEmailID : rqQuick.EmailMergeDocID = WelcomeDocID
        Dim quick As New OaApiClient.ESendCampaign.CreateQuick(ApiHttpClient.gApiHttpClient)
        Assert.Equal(0, quick.DoAction(rqQuick))
        Using campaigns As New frmEMCampaignConsoleApi
            ' SetupForEdit must return 0, which means the rows are loaded before the console is
            ' shown and its rows are searched.
            Assert.Equal(0, campaigns.SetupForEdit(""))
            ' The quick campaign's own ID is used, so the row deleted is one this test created.
            DeleteAndUndelete(campaigns, quick.ResultObject.CampaignID)
        End Using
        Using senders As New frmEMVerifiedEmailConsoleApi
            Assert.Equal(0, senders.SetupForEdit())
            ' The shared sender is deleted and then restored, so it is in the list again when this
            ' returns and the other tests can still use it.
            DeleteAndUndelete(senders, msVerifiedEmailID)
        End Using
    End Sub

    <Fact>
    Public Sub OutboxConsoleKeepsRefreshWhereAbortAndResumeAreOff()
        ' The logged-in admin isn't the user type that may abort or resume a group.
        Using outbox As New frmEMOutboxConsoleApi
            Assert.Equal(0, outbox.SetupForm())
            Dim items = Member(Of ToolStrip)(outbox, "ToolStripEdit").Items
            ' Membership in the strip's Items is checked rather than visibility, so the expected
            ' pattern means Refresh stays on the toolbar while Resume and Abort have been taken
            ' off it.
            Assert.Equal({True, False, False}, {"tsbRefresh", "tsbResume", "tsbAbort"}.Select(Function(s) items.Contains(Member(Of ToolStripItem)(outbox, s))))
        End Using
    End Sub

    ''' <summary>
    ''' Deletes the item through the console's Delete, confirmed, then brings it back through Undelete,
    ''' picked in the console of deleted items; checks the console's rows after each.
    ''' </summary>
    Private Shared Sub DeleteAndUndelete(Of T As Form)(console As T, sID As String)
        ' Both the console and the picker of deleted items are reached through their lvwItems list
        ' view, which is found by its member name.
        Dim rows = Function(f As Form) Member(Of CYVEVEXControls.cyvevexListView)(f, "lvwItems")
        ' The key list is rebuilt on each call from the console's current rows, so the checks
        ' after Delete and after Undelete each see the list as refreshed by that action.
        Dim keys = Function() Enumerable.Range(0, rows(console).ListCount()).Select(Function(i) rows(console).ItemKey(i)).ToList()
        console.Show()
        Assert.True(rows(console).SelectRow(sID))
        ' Message boxes raised during the click, including Delete's confirmation, are answered for
        ' as long as this block is open.
        Using messages = AnswerMessages()
            Member(Of ToolStripButton)(console, "tsbDelete").PerformClick()
        End Using
        Assert.DoesNotContain(sID, keys())
        ' Undelete opens a second form of the same console type T; the handler selects the deleted
        ' ID there and presses OK.
        Using messages = AnswerMessages(),
              pick As New DialogAnswer(Of T)(
                  Sub(f)
                      Assert.True(rows(f).SelectRow(sID))
                      Member(Of ToolStripButton)(f, "tsbOK").PerformClick()
                  End Sub)
            Member(Of ToolStripButton)(console, "tsbUndelete").PerformClick()
        End Using
        Assert.Contains(sID, keys())
    End Sub

    <Fact>
    Public Sub BulkSendQueuesAndDelivers()
        ' Both contacts share the surname Bulkmail because CampaignSearch finds contacts by that
        ' surname.
        Dim sAnn As String = NewContact("Ann", "Bulkmail", sEmail:="ann.bulk@example.com")
        Dim sBob As String = NewContact("Bob", "Bulkmail", sEmail:="bob.bulk@example.com")

        Dim rqQuick = Req(Of DorvaZa.ESendCampaign.CreateQuickRequest)()
        rqQuick.Name = "Bulk test" : rqQuick.WebsiteID = msWebsiteID : rqQuick.VerifiedEmailID = msVerifiedEmailID : rqQuick.EmailMergeDocID = WelcomeDocID
        Dim quick As New OaApiClient.ESendCampaign.CreateQuick(ApiHttpClient.gApiHttpClient)
        Assert.Equal(0, quick.DoAction(rqQuick))
        Dim sCampaignID As String = quick.ResultObject.CampaignID
        ' The campaign check must allow sending before any recipients are queued.
        Assert.True(ApiESendCampaign.GetCampaignCheck(sCampaignID, "").CanSend)

        ' The wizard's recipients: the current search result.
        Dim contacts As New AccEMContactsApi With {.SearchResult = New List(Of String) From {sAnn, sBob}, .WebsiteID = msWebsiteID}
        ' With SearchResult as the group type, the recipients come from the SearchResult list set
        ' above, which holds Ann and Bob.
        Assert.Equal(0, contacts.GetContacts(1, {""}, {""}, {AccEMContactsApi.SelectType_Enum.SearchResult}, {False}))
        Dim ws As New ApiSendToOutbox
        Assert.Equal(0, ws.SendEmails(sCampaignID, contacts))
        ' Two recipients were given, so both must have been queued; a duplicate or skipped contact
        ' would change this count.
        Assert.Equal(2, ws.AddedCount)

        ' The Campaigns tab's delivered node (SS2) lists both.
        Assert.Equal({sAnn, sBob}.OrderBy(Function(x) x), CampaignSearch(sCampaignID, "SS2").OrderBy(Function(x) x))
    End Sub

    <Fact>
    Public Sub WizardSendsOnlyToTheGroupsLeft()
        ' Send Marketing Emails: the selected contact (Ann) and My PB (Bob) picked, Calculate
        ' Contacts on the summary, back to remove My PB again: Send goes to Ann only.
        Dim sAnn As String = NewContact("Ann", "Bulkmail", sEmail:="ann.wizard@example.com")
        ' Bob is filed under My PB, so only the folder pick reaches him, while Ann comes in as the
        ' selected contact.
        NewContact("Bob", "Bulkmail", sEmail:="bob.wizard@example.com", bMyPB:=True)
        Dim sMyPB As String = AccFolderUniqueID.MyPBRootUniqueID(ApiCredentials.gApiUid)
        ' Maps each picker's form type to the ID it should select, so one handler answers the
        ' document, sender and website pickers; the filter below sends it only those form types.
        Dim picks As New Dictionary(Of Type, String) From {{GetType(frmEMEmailMergeDocConsoleApi), WelcomeDocID}, {GetType(frmEMVerifiedEmailConsoleApi), msVerifiedEmailID}, {GetType(frmEMWebsiteConsoleApi), msWebsiteID}}
        Using main = MainForm(sAnn), wiz As New frmEMSendEmailWizardApi, messages = AnswerMessages(),
              campaign As New DialogAnswer(Of Form)(
                  Sub(f)
                      Assert.True(Member(Of CYVEVEXControls.cyvevexListView)(f, "lvwItems").SelectRow(picks(f.GetType())))
                      Member(Of ToolStripButton)(f, "tsbOK").PerformClick()
                  End Sub, Function(f) picks.ContainsKey(f.GetType())),
              contacts As New DialogAnswer(Of frmEMSelectItemApi)(
                  Sub(f)
                      ' The select-item dialog is told apart by its caption: with "Search Result"
                      ' it ticks the selected-contact option; otherwise it selects the My PB node,
                      ' found by key at any depth (First throws if none is found).
                      If f.Text.Contains("Search Result") Then Ctl(Of RadioButton)(f, "radSRContact").Checked = True Else Ctl(Of TreeView)(f, "tvwFolders").SelectedNode = Ctl(Of TreeView)(f, "tvwFolders").Nodes.Find(sMyPB, True).First()
                      Click(f, "btnOK")
                  End Sub)
            ' The wizard takes the folder and category caches and the current search result from
            ' the main form, with Ann as the selected contact.
            Assert.Equal(0, wiz.SetupForm(main.mFolderCacheNet, main.CategoryCacheNet, main.SRDisplay.CurrentSearchResult, sAnn))
            wiz.Show()
            Click(wiz, "btnNext")
            Click(wiz, "btnNext")
            ' The menu handlers are called directly; each opens the select-item dialog answered
            ' above and adds one group.
            CallPrivate(wiz, "tsmSearchResult_Click", Nothing, EventArgs.Empty)
            CallPrivate(wiz, "tsmSelectFolder_Click", Nothing, EventArgs.Empty)
            Click(wiz, "btnNext")
            Click(wiz, "btnCalcContacts")
            Click(wiz, "btnBack")
            ' Removing the row keyed "1" after Calculate Contacts has run is the case under test:
            ' Send must then use only the groups that are left.
            Assert.True(Member(Of CYVEVEXControls.cyvevexListView)(wiz, "lvwSelect").SelectRow("1"))
            CallPrivate(wiz, "tsbRemove_Click", Nothing, EventArgs.Empty)
            Click(wiz, "btnNext")
            Click(wiz, "btnNext")
            ' Send needs the terms box ticked.
            Member(Of CheckBox)(wiz, "chkTerms").Checked = True
            Click(wiz, "btnSend")
            ' The campaign ID is read from the wizard's field after Send; Ann alone in the
            ' delivered node shows that the removed group was not sent.
            Assert.Equal({sAnn}, CampaignSearch(Member(Of String)(wiz, "msCampaignID"), "SS2"))
        End Using
    End Sub

    Private Shared Function CampaignSearch(sCampaignID As String, sActivity As String) As String()
        Dim sr As New AccPBSearchResult With {.SearchOn = AccPBSearchResult.SearchOn_Enum.Campaign, .SearchOnCampaignID = sCampaignID, .SearchOnCampaignActivity = sActivity}
        ' The surname search is narrowed to one campaign and activity, so Bulkmail contacts from
        ' the other test do not appear unless they belong to this campaign.
        Assert.Equal(0, sr.SearchByLastNameLikeApi("Bulkmail"))
        Return sr.GetEntryIDListCollection().ToArray()
    End Function

    <Fact>
    Public Sub ContactFoldersAreTheMarketingTabsFolders()
        Dim sEid As String = NewContact("Dee", "Folders", sEmail:="dee@example.com")
        Using frm As New frmEMEditContactWebsiteLinksApi
            frm.Websites = ApiEWebsiteList.GetWebsiteListAccessEditFolderContactsAsList()
            ' DefaultWebsiteID chooses which website's folders the list shows, out of the websites
            ' given above.
            frm.DefaultWebsiteID = msWebsiteID
            Assert.Equal(0, frm.SetupForm())
            Dim lst As CheckedListBox = Member(Of CheckedListBox)(frm, "_lstFolders")
            ' The first entry joins the company name saved at setup with the folder name.
            Assert.Equal("Mail Test Ltd - Subscribes", lst.Items(0).ToString())
            lst.SetItemChecked(0, True)
            ' Save only fills AddList; ContactAddLinks below is what writes those links for the
            ' contact.
            CallPrivate(frm, "btnSave_Click", Nothing, EventArgs.Empty)
            Assert.Equal(DorvaZa.Constants.EmWebsiteContactLink.FolderType_Enum.Subscribe, CType(frm.AddList.Single().FolderType, DorvaZa.Constants.EmWebsiteContactLink.FolderType_Enum))
            Assert.NotNull(ApiContactWebsiteLink.ContactAddLinks(sEid, frm.AddList))
        End Using
        ' The Marketing tab's Subscribes folder (WC1) now holds the contact.
        Dim sr As New AccPBSearchResult With {.SearchOn = AccPBSearchResult.SearchOn_Enum.Website, .SearchOnWebsiteID = msWebsiteID, .SearchOnWebsiteActivity = "WC1"}
        ' Searching by website activity WC1 and the surname "Folders" must return exactly this
        ' contact.
        Assert.Equal(0, sr.SearchByLastNameLikeApi("Folders"))
        Assert.Equal({sEid}, sr.GetEntryIDListCollection().ToArray())
    End Sub

    <Fact>
    Public Sub MarketingOptionsAreSaved()
        Dim iDays As Integer
        Using frm As New frmEMOptionsApi
            Assert.Equal(0, frm.SetupForm())
            ' Steps the value up by one unless it is already at Maximum, and down by one if it is,
            ' so it always differs from the loaded value and stays in range: for example, 30 with
            ' a maximum of 365 becomes 31, and 365 becomes 364.
            iDays = CInt(frm.numExpireSentEmailDays.Value) + If(frm.numExpireSentEmailDays.Value < frm.numExpireSentEmailDays.Maximum, 1, -1)
            frm.numExpireSentEmailDays.Value = iDays
            CallPrivate(frm, "btnSave_Click", Nothing, EventArgs.Empty)
            Assert.True(frm.IsSaved)
        End Using
        ' Read back through the options API rather than the form, so the check shows that the
        ' value was stored.
        Assert.Equal(iDays, ApiOptions.GetSingleEmailSettings("").ExpireSentEmailDays)
    End Sub

End Class
