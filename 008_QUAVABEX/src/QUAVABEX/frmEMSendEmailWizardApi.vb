' Runs a step-by-step wizard that sends a marketing email to a chosen set of contacts through the
' program's email API. The user first picks either a quick campaign (an email document, a 'From'
' verified address and a marketing website) or an existing advanced campaign, and each pick is
' checked against the API. Next the user builds a list of contact groups to include or exclude,
' sees a summary, and accepts the terms. The send then creates the quick campaign if needed,
' resolves the contacts, pushes them to the outbox with a stop and progress dialog, and logs the
' result. SetupForm must run before the form is shown. Methods return 0 on success or a negative
' code, leaving the message in msErrorDescription, and miStep together with the parallel selection
' arrays holds the wizard's state between clicks.
Imports DorvaZa.Options
Imports OaApiModels.Search
Imports OaApiClient
Imports OaApiModels.Category
Imports OaApiModels.SentCampaign
Imports OaApiModels.VerifyAddress
Imports DorvaZa.Contact
Imports DorvaZa.ESendCampaign
Imports OaApiModels.Website
Imports OaApiModels.VerifiedEmail
Imports QUAVABEX.ApiEmailService
Imports QUAVABEX.ApiEmailService.ApiQAndSsend

Namespace QUAVABEX
''' <summary>
''' Wizard form whose state lives in private fields rather than in the controls. The Next, Back and
''' Send buttons drive the step machine in myStepNext and myStepBack, and the Include and Exclude
''' menu items add entries to the selection arrays.
''' </summary>
Public Class frmEMSendEmailWizardApi

    ''' <summary>
    ''' Holds the message from the most recent failure. Methods that return a nonzero code usually
    ''' set it first, and the click handlers show it through ErrorDescription.
    ''' </summary>
    Private msErrorDescription As String

    ''' <summary>
    ''' Turns Nothing into an empty string, so that callers such as btnSend_Click can test Length
    ''' without first checking for Nothing.
    ''' </summary>
    Public ReadOnly Property ErrorDescription() As String
        Get
            If msErrorDescription Is Nothing Then
                msErrorDescription = ""
            End If
            Return msErrorDescription
        End Get
    End Property


    ''' <summary>
    ''' The folder cache, the categories and the search result are supplied by SetupForm and passed
    ''' on to the selection dialogs. The search result is also read again in myGetContacts.
    ''' </summary>
    Private mFolderCacheNet As DorvaZa.FolderCache.Cache
    Private mCats As DorvaZa.CatCache.CacheListResult
    Private mSearchResult As AccPBSearchResult
    ''' <summary>
    ''' Entry ID passed with the search result to the search-result selection dialog.
    ''' </summary>
    Private msCurrentEntryID As String
    ''' <summary>
    ''' Resolved recipient list. Every change to the selection list sets it back to Nothing, so the
    ''' summary and myPrepareToSend know they must reload it before they rely on its count.
    ''' </summary>
    Private mContacts As AccEMContactsApi
    ''' <summary>
    ''' Set to True only in myComplete, when the outbox reports at least one email added, so the
    ''' caller can tell after the dialog closes whether anything went out.
    ''' </summary>
    Private mbEmailsSent As Boolean
    Public ReadOnly Property EmailsSent() As Boolean
        Get
            Return mbEmailsSent
        End Get
    End Property

    ''' <summary>
    ''' Copied from radQuickCampaign each time the user leaves the Campaign step. It picks the
    ''' selection path, the summary line, and whether a campaign record is created at send time.
    ''' </summary>
    Private mbIsQuickCampaign As Boolean
    ''' <summary>
    ''' Generated name for the quick campaign, made from the document name and the current local
    ''' time in myGetCampaign_Quick.
    ''' </summary>
    Private msCampaignName_Quick As String
    Private msCampaignID As String 'used for advanced
    Private msDocID As String 'used for quick and advanced
    Private msWebsiteID As String 'used for quick and advanced
    Private msVerifiedEmailID As String 'used for quick and advanced
    ''' <summary>
    ''' The four check results are filled by myGetCampaign_Advanced or myGetCampaign_Quick, and both
    ''' of them first reset all four to Nothing. In the quick path mCampaign stays Nothing.
    ''' </summary>
    Private mCampaign As CampaignCheckResult 'used for advanced
    Private mDoc As EmailMergeDocCheckResult
    Private mWebsite As WebsiteCheckResult
    Private mVerifiedEmail As VerifiedEmailCheckResult
    ''' <summary>
    ''' Email marketing settings loaded in SetupForm. They supply the default for chkViewCampaign
    ''' and the contact name format for a new quick campaign.
    ''' </summary>
    Private mOptionsEM As EmailMarketingSettingsEx

    ''' <summary>
    ''' Number of valid entries in the five parallel arrays below. Index i in each array describes
    ''' the same selection, and slots at or beyond this count may hold stale copies left by a
    ''' removal.
    ''' </summary>
    Private miSelectCount As Integer
    Private msSelectNames() As String
    Private msSelectIDs() As String
    ''' <summary>
    ''' Secondary ID used by website, sent-campaign, campaign-group and search-result entries.
    ''' Folder, category and mailing-list entries store an empty string here.
    ''' </summary>
    Private msSelectIDs2() As String
    ''' <summary>
    ''' Kind of each entry. It decides which duplicate check applies and how the list and the
    ''' summary label the entry.
    ''' </summary>
    Private miSelectTypes() As AccEMContactsApi.SelectType_Enum
    ''' <summary>
    ''' True marks an exclusion. Exclusions are listed after inclusions with an "EXCLUDE: " prefix,
    ''' and myValidateSelect needs at least one entry with False.
    ''' </summary>
    Private mbSelectIsRemove() As Boolean

    ''' <summary>
    ''' When the caller sets this before SetupForm, the intro page is passed at once. Leaving the
    ''' Intro step writes chkSkipHowTo back into it, so the caller can read the user's choice
    ''' afterwards.
    ''' </summary>
    Private _SkipHowTo As Boolean
    Public Property SkipHowTo() As Boolean
        Get
            Return _SkipHowTo
        End Get
        Set(value As Boolean)
            _SkipHowTo = value
        End Set
    End Property


    ''' <summary>
    ''' Wizard steps in forward order. Start is a state before the wizard that is never shown, and
    ''' Complete is the end state that has no forward or back move.
    ''' </summary>
    Private Enum Step_Enum
        Start
        Intro
        Campaign
        Contacts
        Summary
        Terms
        Complete
    End Enum
    Private miStep As Step_Enum
    ''' <summary>
    ''' Set when the user closes a selection dialog without choosing. The Campaign step then stays
    ''' put with a return code of 0, so no error box appears.
    ''' </summary>
    Private mbSelectCampaign_Canceled As Boolean


    Private Const mcSelectColumnCount As Integer = 2


    ''' <summary>
    ''' ID of the last folder added. It is passed back to the folder picker as its starting point.
    ''' </summary>
    Private msLastSelectFolderID As String

    ''' <summary>
    ''' Set once the user has asked for a verification email. On the next Send, the verified address
    ''' is fetched again so that a completed verification is seen, and the flag is cleared when that
    ''' lookup passes.
    ''' </summary>
    Private mbVerifyEmailSent As Boolean


    ''' <summary>
    ''' Must be called before the form is shown. It resets all selection state, requires the three
    ''' objects (a missing one gives -815 with a message), loads the settings, builds the empty
    ''' list, and moves from Start to the Intro page, or on to Campaign when SkipHowTo is set.
    ''' Returns 0 on success.
    ''' </summary>
    Public Function SetupForm(uFolderCacheNet As DorvaZa.FolderCache.Cache, uCats As DorvaZa.CatCache.CacheListResult, uSearchResult As AccPBSearchResult, ByVal sCurrentEntryID As String) As Integer
        Dim iRet As Integer
        Try
            msErrorDescription = ""

            'set form icon
            Me.Icon = My.Resources.ico101

            ' Resets everything so that a reused instance does not carry over the campaign,
            ' contacts or results of an earlier run.
            mbEmailsSent = False

            mFolderCacheNet = Nothing
            mCats = Nothing
            mSearchResult = Nothing
            mOptionsEM = Nothing
            mContacts = Nothing
            mbIsQuickCampaign = True
            msCampaignName_Quick = ""
            msCampaignID = ""
            msDocID = ""
            msVerifiedEmailID = ""
            msWebsiteID = ""
            mCampaign = Nothing
            mDoc = Nothing
            mWebsite = Nothing
            mVerifiedEmail = Nothing

            ' Only the count is reset. The old array contents remain but fall outside the count
            ' and are overwritten by myAddSelect.
            miSelectCount = 0

            ' Checked in order, so only the first missing object is reported.
            If uFolderCacheNet Is Nothing Then
                iRet = -815
                msErrorDescription = "Unable to setup the form. FolderCache is invalid."
            ElseIf uCats Is Nothing Then
                iRet = -815
                msErrorDescription = "Unable to setup the form. Category object is invalid."
            ElseIf uSearchResult Is Nothing Then
                iRet = -815
                msErrorDescription = "Unable to setup the form. Search Result object is invalid."
            Else
                mSearchResult = uSearchResult
                mCats = uCats
                mFolderCacheNet = uFolderCacheNet
            End If

            ' The settings lookup is handed msErrorDescription. When it returns Nothing, no
            ' message of this method's own is set, so the text left there by the lookup is shown.
            If iRet = 0 Then
                mOptionsEM = ApiOptions.GetEmailMarketingSettings(msErrorDescription)
                If mOptionsEM Is Nothing Then
                    iRet = -101
                End If
            End If


            ' Stored even when setup has already failed, since it is only read later by the
            ' search-result dialog.
            msCurrentEntryID = sCurrentEntryID

            If iRet = 0 Then
                ' The sharing checkbox is hidden for single-user accounts, but its value still
                ' comes from the settings and is sent when a quick campaign is created.
                chkViewCampaign.Visible = Not (AccLogin4.gCurrentUser.IsSingleUser)
                chkViewCampaign.Checked = mOptionsEM.AllUsersViewCampaign

                ' With the count at 0, this only sets up the two list columns.
                iRet = myLoadSelectList()
            End If

            If iRet = 0 Then
                ' The first myStepNext moves from Start to Intro. The second copies chkSkipHowTo,
                ' now checked, back into SkipHowTo and moves to Campaign. Entering Campaign opens
                ' no dialog, because myGetCampaign runs only when the user leaves that step.
                miStep = Step_Enum.Start
                iRet = myStepNext()

                If SkipHowTo Then
                    chkSkipHowTo.Checked = True
                    iRet = myStepNext()
                End If
            End If
        Catch ex As Exception
            iRet = -910
            msErrorDescription = "Error in myStepNext: " & ex.ToString
        End Try
        Return iRet
    End Function

    ''' <summary>
    ''' Requires at least one entry that is not an exclusion. For example, a list made only of an
    ''' excluded folder and an excluded category fails with -124, while adding one included category
    ''' makes it pass.
    ''' </summary>
    Private Function myValidateSelect() As Integer
        Dim iRet As Integer
        Try
            If miSelectCount <= 0 Then
                iRet = -123
                msErrorDescription = "Please select at least one group of contacts to receive the email."
            Else
                Dim bAllExcludes As Boolean = True
                For i As Integer = 0 To miSelectCount - 1
                    If mbSelectIsRemove(i) = False Then
                        'got one
                        bAllExcludes = False
                        Exit For
                    End If
                Next

                If bAllExcludes Then
                    iRet = -124
                    msErrorDescription = "Please select at least one group of contacts to receive the email. All items are 'excluded.'"
                End If
            End If

        Catch ex As Exception
            iRet = -912
            msErrorDescription = "Error in myValidateSelect: " & ex.ToString
        End Try
        Return iRet
    End Function

    ''' <summary>
    ''' Checks the current page, then moves forward one step. The page is redrawn only when the step
    ''' actually changed, so a failed check keeps the user on the same page and returns its code for
    ''' btnNext_Click to show.
    ''' </summary>
    Private Function myStepNext() As Integer
        Dim iRet As Integer
        Try

            Dim iFrom As Step_Enum = miStep

            Select Case miStep
                Case Step_Enum.Start
                    miStep = Step_Enum.Intro

                Case Step_Enum.Intro
                    ' Records the user's choice so the caller can read SkipHowTo after the wizard
                    ' closes.
                    SkipHowTo = chkSkipHowTo.Checked
                    miStep = Step_Enum.Campaign

                ' The campaign dialogs open when the user leaves this step. A cancel returns 0 but
                ' leaves miStep unchanged, so nothing is redrawn and no message is shown.
                Case Step_Enum.Campaign
                    iRet = myGetCampaign()
                    If iRet = 0 AndAlso Not (mbSelectCampaign_Canceled) Then
                        miStep = Step_Enum.Contacts
                    End If

                Case Step_Enum.Contacts
                    iRet = myValidateSelect()
                    If iRet = 0 Then
                        miStep = Step_Enum.Summary
                    End If

                ' The summary page needs no check, because myValidateSelect already ran when the
                ' user left Contacts.
                Case Step_Enum.Summary
                    miStep = Step_Enum.Terms

                ' Next is disabled on the Terms page, so this case is reached through
                ' btnSend_Click after a send finishes. myComplete fills the result text before the
                ' Complete page is shown.
                Case Step_Enum.Terms
                    myComplete()
                    miStep = Step_Enum.Complete
            End Select

            ' When the step did not change, iRet keeps the code from the check that just failed.
            If iFrom <> miStep Then
                iRet = myStepShow()
            End If

        Catch ex As Exception
            iRet = -912
            msErrorDescription = "Error in myStepNext: " & ex.ToString
        End Try
        Return iRet
    End Function

    ''' <summary>
    ''' Moves back one page without clearing any selection, so the earlier choices are preselected
    ''' when the dialogs open again. Start, Intro and Complete have no earlier page.
    ''' </summary>
    Private Function myStepBack() As Integer
        Dim iRet As Integer
        Try

            Dim iFrom As Step_Enum = miStep

            Select Case miStep
                Case Step_Enum.Campaign
                    miStep = Step_Enum.Intro
                Case Step_Enum.Contacts
                    miStep = Step_Enum.Campaign
                Case Step_Enum.Summary
                    miStep = Step_Enum.Contacts
                Case Step_Enum.Terms
                    miStep = Step_Enum.Summary
                Case Step_Enum.Start
                Case Step_Enum.Intro
                Case Step_Enum.Complete
            End Select

            If iFrom <> miStep Then
                iRet = myStepShow()
            End If

        Catch ex As Exception
            iRet = -913
            msErrorDescription = "Error in myStepBack: " & ex.ToString
        End Try
        Return iRet
    End Function

    ''' <summary>
    ''' Rebuilds the tab control with only the current page, so the user cannot click to another
    ''' step. It then sets the buttons for that step. Send stays visible but disabled until the
    ''' terms are accepted, and Complete leaves only Close.
    ''' </summary>
    Private Function myStepShow() As Integer
        Dim iRet As Integer
        Try
            TabControlSteps.TabPages.Clear()
            Select Case miStep
                Case Step_Enum.Intro
                    TabControlSteps.TabPages.Add(TabPageIntro)

                    btnBack.Enabled = False
                    btnNext.Enabled = True
                    btnSend.Visible = True
                    btnSend.Enabled = False
                    btnClose.Visible = False

                Case Step_Enum.Campaign
                    TabControlSteps.TabPages.Add(TabPageCampaign)

                    btnBack.Enabled = True
                    btnNext.Enabled = True
                    btnSend.Visible = True
                    btnSend.Enabled = False
                    btnClose.Visible = False

                Case Step_Enum.Contacts
                    TabControlSteps.TabPages.Add(TabPageContacts)

                    btnBack.Enabled = True
                    btnNext.Enabled = True
                    btnSend.Visible = True
                    btnSend.Enabled = False
                    btnClose.Visible = False

                Case Step_Enum.Summary
                    ' Regenerated every time the page is entered, so it shows the latest
                    ' selections and any contact count worked out since.
                    mySetSummaryText()

                    TabControlSteps.TabPages.Add(TabPageSummary)

                    btnBack.Enabled = True
                    btnNext.Enabled = True
                    btnSend.Visible = True
                    btnSend.Enabled = False
                    btnClose.Visible = False

                Case Step_Enum.Terms
                    ' Cleared on every entry. Through chkTerms_CheckedChanged this disables Send,
                    ' so the terms must be accepted again after going back or after a stopped
                    ' send.
                    chkTerms.Checked = False
                    TabControlSteps.TabPages.Add(TabPageTerms)

                    btnBack.Enabled = True
                    btnNext.Enabled = False
                    btnSend.Visible = True
                    btnSend.Enabled = False
                    btnClose.Visible = False

                Case Step_Enum.Complete
                    TabControlSteps.TabPages.Add(TabPageComplete)

                    btnCancel.Visible = False
                    btnBack.Visible = False
                    btnNext.Enabled = False
                    btnSend.Visible = False
                    btnClose.Visible = True

                Case Step_Enum.Start
            End Select
        Catch ex As Exception
            iRet = -914
            msErrorDescription = "Error in myStepShow: " & ex.ToString
        End Try
        Return iRet
    End Function

    ''' <summary>
    ''' Puts a heading above myGetSummaryText in the summary box. It is also called after a failed
    ''' send so that freshly loaded contact counts become visible.
    ''' </summary>
    Private Sub mySetSummaryText()
        txtSummary.Text = "Your selections are:" & Environment.NewLine _
            & Environment.NewLine _
            & myGetSummaryText()
    End Sub

    ''' <summary>
    ''' Builds the text of the user's choices. It reads mDoc and mWebsite, and mCampaign for an
    ''' advanced campaign, so it expects the Campaign step to have succeeded. A contact count
    ''' appears only once mContacts has been loaded, and included groups are listed before excluded
    ''' ones.
    ''' </summary>
    Private Function myGetSummaryText() As String
        Dim s As String

        If mbIsQuickCampaign Then
            s = "Quick Campaign: " & msCampaignName_Quick & Environment.NewLine
        Else
            s = "Campaign: " & mCampaign.Name & Environment.NewLine
        End If
        s = s & Environment.NewLine
        s = s & "Document: " & mDoc.Name & Environment.NewLine _
            & "Subject: " & mDoc.Subject & Environment.NewLine _
            & Environment.NewLine
        s = s & "Marketing Website: " & mWebsite.Name & Environment.NewLine _
            & Environment.NewLine

        s = s & "From: " & VerifiedEmailFormatFull() & Environment.NewLine _
            & Environment.NewLine
        ' Shows the count only after contacts have been resolved, either by Calculate or by a send
        ' attempt. Otherwise it prints a plain heading.
        If mContacts IsNot Nothing AndAlso mContacts.ContactsLoaded Then
            If mContacts.ContactCount <= 0 Then
                s = s & "NO CONTACTS FOUND in: " & Environment.NewLine
            ElseIf mContacts.ContactCount = 1 Then
                s = s & "1 Contact Found in: " & Environment.NewLine
            Else
                s = s & mContacts.ContactCount.ToString & " Contacts Found in: " & Environment.NewLine
            End If
            s = s & "(Unsubscribed contacts were automatically removed.)" & Environment.NewLine
        Else
            s = s & "Contacts in: " & Environment.NewLine
        End If

        Dim sType As String
        Dim bExclude As Boolean = False
        Dim sExclude As String = ""
        ' Two passes over the same arrays. The first lists entries whose flag is False and the
        ' second those whose flag is True. For example, included Folder "Leads", excluded Category
        ' "VIP" and included Campaign "Spring" give "Leads (Folder)", then "Spring (Campaign
        ' Result)", then "EXCLUDE: VIP (Category)".
        For iEx As Integer = 0 To 1
            For i As Integer = 0 To miSelectCount - 1
                If mbSelectIsRemove(i) = bExclude Then
                    'got one
                    Select Case miSelectTypes(i)
                        Case AccEMContactsApi.SelectType_Enum.Folder
                            sType = " (Folder)"
                        Case AccEMContactsApi.SelectType_Enum.SentEmailCampaign
                            sType = " (Campaign Result)"
                        Case AccEMContactsApi.SelectType_Enum.SentEmailCampaignGroup
                            sType = " (Campaign Group Result)"
                        Case AccEMContactsApi.SelectType_Enum.Category
                            sType = " (Category)"
                        Case AccEMContactsApi.SelectType_Enum.MailingList
                            sType = " (Mailing List)"
                        Case AccEMContactsApi.SelectType_Enum.SearchResult
                            sType = ""
                        Case Else
                            sType = ""
                    End Select
                    s = s & "   " & sExclude & msSelectNames(i) & sType & Environment.NewLine
                End If
            Next
            bExclude = True
            sExclude = "EXCLUDE: "
        Next

        Return s
    End Function

    ''' <summary>
    ''' Formats the 'From' line. It writes "" back into blank name or address fields of
    ''' mVerifiedEmail itself. A name with an address gives "Name &lt;address&gt;". A blank name
    ''' gives "&lt;address&gt;" once the outer Trim drops the leading space, and a blank address
    ''' gives only the trimmed name.
    ''' </summary>
    Private Function VerifiedEmailFormatFull() As String
        Dim s As String

        If (mVerifiedEmail IsNot Nothing) Then
            If String.IsNullOrWhiteSpace(mVerifiedEmail.EmailName) Then
                mVerifiedEmail.EmailName = ""
            End If
            If String.IsNullOrWhiteSpace(mVerifiedEmail.EmailAddress) Then
                mVerifiedEmail.EmailAddress = ""
            End If

            If mVerifiedEmail.EmailAddress.Length > 0 Then
                s = (mVerifiedEmail.EmailName.Trim & " <" & mVerifiedEmail.EmailAddress.Trim & ">").Trim
            Else
                s = mVerifiedEmail.EmailName.Trim
            End If
        Else
            s = ""
        End If

        Return s
    End Function

    ''' <summary>
    ''' A cancelled campaign dialog returns 0, so only real failures open a message box.
    ''' </summary>
    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        If myStepNext() <> 0 Then
            oaMsgBox(Me, msErrorDescription, "")
        End If
    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        If myStepBack() <> 0 Then
            oaMsgBox(Me, msErrorDescription, "")
        End If
    End Sub

    ''' <summary>
    ''' Acceptance of the terms is the only thing that enables Send. myPrepareToSend checks it
    ''' again.
    ''' </summary>
    Private Sub chkTerms_CheckedChanged(sender As Object, e As EventArgs) Handles chkTerms.CheckedChanged
        btnSend.Enabled = chkTerms.Checked
    End Sub

    ''' <summary>
    ''' Opens the terms page through the shell. Any failure is ignored, so the wizard stays usable.
    ''' </summary>
    Private Sub btnTerms_Click(sender As Object, e As EventArgs) Handles btnTerms.Click
        Try
            Dim o As New clsShellExec3
            o.ShellExecuteOpen2("https://support.example/topic/byname?name=terms", "", "")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reads the radio button every time the user leaves the Campaign step. The quick path runs
    ''' three selection dialogs and the advanced path runs one, and in both the API checks run only
    ''' when nothing failed and nothing was cancelled.
    ''' </summary>
    Private Function myGetCampaign() As Integer
        Dim iRet As Integer
        Try
            mbIsQuickCampaign = radQuickCampaign.Checked

            If mbIsQuickCampaign Then
                iRet = mySelectCampaign_Quick()
                If iRet = 0 And Not (mbSelectCampaign_Canceled) Then
                    iRet = myGetCampaign_Quick()
                End If

            Else
                iRet = mySelectCampaign_Advanced()
                If iRet = 0 And Not (mbSelectCampaign_Canceled) Then
                    iRet = myGetCampaign_Advanced()
                End If
            End If


        Catch ex As Exception
            iRet = -912
            msErrorDescription = "Error in myGetCampaign: " & ex.ToString
        End Try
        Return iRet
    End Function

    ''' <summary>
    ''' Resets the four results so that a failed check leaves nothing stale. It then checks in order
    ''' the campaign, then its document, website and 'From' address. Each stage runs only if the one
    ''' before passed, and each linked item must exist, not be deleted, and allow sending. -101
    ''' means missing, deleted or closed, -102 means no permission, and -103 means an unverified
    ''' address.
    ''' </summary>
    Private Function myGetCampaign_Advanced() As Integer
        Dim iRet As Integer
        Try
            mCampaign = Nothing
            mVerifiedEmail = Nothing
            mWebsite = Nothing
            mDoc = Nothing

            ' iRet is always 0 here. The test keeps the same stage pattern as the blocks that
            ' follow.
            If iRet = 0 Then
                If String.IsNullOrEmpty(msCampaignID) Then
                    iRet = -123
                    msErrorDescription = "Please select a campaign."
                End If
            End If

            If iRet = 0 Then
                ' When the lookup returns Nothing, no message is set here, so the text comes from
                ' what the lookup left in msErrorDescription.
                mCampaign = ApiESendCampaign.GetCampaignCheck(msCampaignID, msErrorDescription)
                If mCampaign Is Nothing Then
                    iRet = -101
                ElseIf mCampaign.IsDeleted Then
                    iRet = -101
                    msErrorDescription = "The selected Campaign has been deleted."
                ElseIf mCampaign.StatusIsClosed Then
                    iRet = -101
                    msErrorDescription = "The selected campaign is 'Closed'. If you want to send emails to this campaign, edit the campaign and set the status to 'Open'."
                ElseIf mCampaign.CanSend = False Then
                    iRet = -102
                    msErrorDescription = "You do not have permission to 'send' emails using the selected Campaign."
                    ' The owner's name is added only when it is present, so the user knows whom to
                    ' ask for send rights.
                    Dim sOwner As String = mCampaign.OwnerName
                    If Not (String.IsNullOrWhiteSpace(sOwner)) Then
                        msErrorDescription &= Environment.NewLine & "Ask the owner to give you permission: " & sOwner
                    End If
                End If
            End If

            If iRet = 0 Then
                ' The IDs are overwritten with the campaign's own links. If the user later
                ' switches to a quick campaign, these become the preselected items in the quick
                ' dialogs.
                msDocID = mCampaign.EmailMergeDocID
                mDoc = ApiESendCampaign.GetEmailMergeDocCheck(msDocID, msErrorDescription)
                If mDoc Is Nothing Then
                    iRet = -101
                ElseIf mDoc.IsDeleted Then
                    iRet = -101
                    msErrorDescription = "The selected Email Document has been deleted."
                ElseIf mDoc.CanSend = False Then
                    iRet = -102
                    msErrorDescription = "You do not have permission to 'send' emails using the selected Email Document."
                    Dim sOwner As String = mDoc.OwnerName
                    If Not (String.IsNullOrWhiteSpace(sOwner)) Then
                        msErrorDescription &= Environment.NewLine & "Ask the owner to give you permission: " & sOwner
                    End If
                End If
            End If

            If iRet = 0 Then
                msWebsiteID = mCampaign.WebsiteID
                mWebsite = ApiESendCampaign.GetWebsiteCheck(msWebsiteID, msErrorDescription)
                If mWebsite Is Nothing Then
                    iRet = -101
                ElseIf mWebsite.IsDeleted Then
                    iRet = -101
                    msErrorDescription = "The selected Email Marketing Website has been deleted."
                ElseIf mWebsite.CanSend = False Then
                    iRet = -102
                    msErrorDescription = "You do not have permission to 'send' emails using the selected Email Marketing Website."
                    Dim sOwner As String = mWebsite.OwnerName
                    If Not (String.IsNullOrWhiteSpace(sOwner)) Then
                        msErrorDescription &= Environment.NewLine & "Ask the owner to give you permission: " & sOwner
                    End If
                End If
            End If
            If iRet = 0 Then
                msVerifiedEmailID = mCampaign.VerifiedEmailID
                mVerifiedEmail = ApiESendCampaign.GetVerifiedEmailCheck(msVerifiedEmailID, msErrorDescription)
                If mVerifiedEmail Is Nothing Then
                    iRet = -101
                ElseIf mVerifiedEmail.IsDeleted Then
                    iRet = -101
                    msErrorDescription = "The 'From' email address linked to the selected campaign has been deleted."
                ElseIf mVerifiedEmail.CanSend = False Then
                    iRet = -102
                    msErrorDescription = "You do not have permission to 'send' emails using the 'From' email address linked to the selected campaign."
                    Dim sOwner As String = mVerifiedEmail.OwnerName
                    If Not (String.IsNullOrWhiteSpace(sOwner)) Then
                        msErrorDescription &= Environment.NewLine & "Ask the owner to give you permission: " & sOwner
                    End If
                ElseIf mVerifiedEmail.IsVerified = False Then
                    iRet = -103
                    msErrorDescription = "The 'From' email address linked to the selected campaign has not been verified."
                End If
            End If

        Catch ex As Exception
            iRet = -912
            msErrorDescription = "Error in myGetCampaign_Advanced: " & ex.ToString
        End Try
        Return iRet
    End Function

    ''' <summary>
    ''' Checks the document, website and 'From' address chosen in the quick dialogs with the same
    ''' rules as the advanced path, but does not look up any campaign. msCampaignID is set only
    ''' later, by myCreateNewQuickCampaign.
    ''' </summary>
    Private Function myGetCampaign_Quick() As Integer
        Dim iRet As Integer
        Try
            mCampaign = Nothing
            mVerifiedEmail = Nothing
            mWebsite = Nothing
            mDoc = Nothing

            If iRet = 0 Then
                mDoc = ApiESendCampaign.GetEmailMergeDocCheck(msDocID, msErrorDescription)
                If mDoc Is Nothing Then
                    iRet = -101
                ElseIf mDoc.IsDeleted Then
                    iRet = -101
                    msErrorDescription = "The selected Email Document has been deleted."
                ElseIf mDoc.CanSend = False Then
                    iRet = -102
                    msErrorDescription = "You do not have permission to 'send' emails using the selected Email Document."
                    Dim sOwner As String = mDoc.OwnerName
                    If Not (String.IsNullOrWhiteSpace(sOwner)) Then
                        msErrorDescription &= Environment.NewLine & "Ask the owner to give you permission: " & sOwner
                    End If
                End If
            End If

            If iRet = 0 Then
                mWebsite = ApiESendCampaign.GetWebsiteCheck(msWebsiteID, msErrorDescription)
                If mWebsite Is Nothing Then
                    iRet = -101
                ElseIf mWebsite.IsDeleted Then
                    iRet = -101
                    msErrorDescription = "The selected Email Marketing Website has been deleted."
                ElseIf mWebsite.CanSend = False Then
                    iRet = -102
                    msErrorDescription = "You do not have permission to 'send' emails using the selected Email Marketing Website."
                    Dim sOwner As String = mWebsite.OwnerName
                    If Not (String.IsNullOrWhiteSpace(sOwner)) Then
                        msErrorDescription &= Environment.NewLine & "Ask the owner to give you permission: " & sOwner
                    End If
                End If
            End If
            If iRet = 0 Then
                mVerifiedEmail = ApiESendCampaign.GetVerifiedEmailCheck(msVerifiedEmailID, msErrorDescription)
                If mVerifiedEmail Is Nothing Then
                    iRet = -101
                ElseIf mVerifiedEmail.IsDeleted Then
                    iRet = -101
                    msErrorDescription = "The selected 'From' verified email address has been deleted."
                ElseIf mVerifiedEmail.CanSend = False Then
                    iRet = -102
                    msErrorDescription = "You do not have permission to 'send' emails using the selected 'From' verified email address."
                    Dim sOwner As String = mVerifiedEmail.OwnerName
                    If Not (String.IsNullOrWhiteSpace(sOwner)) Then
                        msErrorDescription &= Environment.NewLine & "Ask the owner to give you permission: " & sOwner
                    End If
                ElseIf mVerifiedEmail.IsVerified = False Then
                    iRet = -103
                    msErrorDescription = "The selected 'From' verified email address has not been verified."
                End If
            End If

            ' The timestamp is taken even on failure but is used only on success. The name is the
            ' document name, " sent ", the date in day, abbreviated month and four-digit year,
            ' then the time in lower case: 15:05 becomes "3:05pm". The month text follows the
            ' current culture.
            Dim dtNow As DateTime = DateTime.Now
            If iRet = 0 Then
                msCampaignName_Quick = mDoc.Name & " sent " & dtNow.ToString("dd-MMM-yyyy") & " " & dtNow.ToString("h:mmtt").ToLower
            End If

        Catch ex As Exception
            iRet = -912
            msErrorDescription = "Error in myGetCampaign_Quick: " & ex.ToString
        End Try
        Return iRet
    End Function


    ''' <summary>
    ''' Opens the campaign console in select mode with the previous choice preselected. OK with an
    ''' ID stores that ID, and anything else counts as a cancel and keeps the old ID. When the
    ''' console fails to set up, its own message is copied here.
    ''' </summary>
    Private Function mySelectCampaign_Advanced() As Integer
        Dim iRet As Integer
        Try
            mbSelectCampaign_Canceled = False

            Using f As New frmEMCampaignConsoleApi
                With f
                    Dim sSelectedID As String = ""
                    If Not String.IsNullOrEmpty(msCampaignID) Then
                        sSelectedID = msCampaignID
                    End If
                    iRet = .SetupForSelect_SendEmails(sSelectedID)
                    If iRet = 0 Then
                        .ShowDialog(Me)
                        If .OK And Not String.IsNullOrEmpty(.SelectedID) Then
                            msCampaignID = .SelectedID
                        Else
                            mbSelectCampaign_Canceled = True
                        End If
                    Else
                        msErrorDescription = .ErrorDescription
                    End If
                End With
            End Using

        Catch ex As Exception
            iRet = -134
            msErrorDescription = "Error in mySelectCampaign_Advanced: " & ex.ToString

        Finally
            ' A failed selection or an exception clears the campaign ID so that an old ID cannot
            ' be checked. A plain cancel returns 0 and keeps it.
            If iRet <> 0 Then
                msCampaignID = ""
            End If
        End Try
        Return iRet
    End Function

    ''' <summary>
    ''' Runs the document, 'From' address and website dialogs in that order, each only if the one
    ''' before neither failed nor was cancelled. The cancel flag is reset only here, while the three
    ''' helpers only set it.
    ''' </summary>
    Private Function mySelectCampaign_Quick() As Integer
        Dim iRet As Integer
        Try
            mbSelectCampaign_Canceled = False

            iRet = mySelectDocID()
            If iRet = 0 And Not (mbSelectCampaign_Canceled) Then
                iRet = mySelectVerifiedEmailID()
            End If
            If iRet = 0 And Not (mbSelectCampaign_Canceled) Then
                iRet = mySelectWebsiteID()
            End If

        Catch ex As Exception
            iRet = -134
            msErrorDescription = "Error in mySelectCampaign_Quick: " & ex.ToString

        End Try
        Return iRet
    End Function

    ''' <summary>
    ''' Same pattern as the campaign picker. The previous document is preselected, OK with an ID
    ''' stores it, anything else marks a cancel, and a failure clears msDocID in Finally.
    ''' </summary>
    Private Function mySelectDocID() As Integer
        Dim iRet As Integer
        Try
            Using f As New frmEMEmailMergeDocConsoleApi
                With f
                    Dim sSelectedID As String = ""
                    If Not String.IsNullOrEmpty(msDocID) Then
                        sSelectedID = msDocID
                    End If

                    .SelectMessage = "Select the email document to send."
                    iRet = .Setup_EditCampaign(sSelectedID)
                    If iRet = 0 Then
                        .ShowDialog(Me)
                        If .OK And Not String.IsNullOrEmpty(.SelectedID) Then
                            msDocID = .SelectedID
                        Else
                            mbSelectCampaign_Canceled = True
                        End If
                    Else
                        msErrorDescription = .ErrorDescription
                    End If
                End With
            End Using

        Catch ex As Exception
            iRet = -134
            msErrorDescription = "Error in mySelectDocID: " & ex.ToString

        Finally
            If iRet <> 0 Then
                msDocID = ""
            End If
        End Try
        Return iRet
    End Function

    Private Function mySelectVerifiedEmailID() As Integer
        Dim iRet As Integer
        Try
            Using f As New frmEMVerifiedEmailConsoleApi
                With f
                    Dim sSelectID As String = ""
                    If Not String.IsNullOrEmpty(msVerifiedEmailID) Then
                        sSelectID = msVerifiedEmailID
                    End If
                    .SelectMessage = "Select who the email is from."
                    iRet = .SetupForSelect_SendEmails(sSelectID)
                    If iRet = 0 Then
                        ' With no usable address the step fails. With exactly one, that address is
                        ' taken without showing the dialog, and the user chooses only when there
                        ' are two or more.
                        If .ListCount = 0 Then
                            iRet = -101
                            msErrorDescription = "You have no verified email addresses with 'send' rights. Please exit this feature and create a Verfied Email Address."
                        ElseIf .ListCount = 1 Then
                            msVerifiedEmailID = .ListItemID(0)
                        Else
                            .ShowDialog(Me)
                            If .OK And Not String.IsNullOrEmpty(.SelectedID) Then
                                msVerifiedEmailID = .SelectedID
                            Else
                                mbSelectCampaign_Canceled = True
                            End If
                        End If
                    Else
                        msErrorDescription = .ErrorDescription
                    End If
                End With
            End Using

        Catch ex As Exception
            iRet = -134
            msErrorDescription = "Error in mySelectVerifiedEmailID: " & ex.ToString

        Finally
            If iRet <> 0 Then
                msVerifiedEmailID = ""
            End If
        End Try
        Return iRet
    End Function


    ''' <summary>
    ''' Mirrors mySelectVerifiedEmailID: none available is an error, a single one is taken
    ''' automatically, and two or more open the dialog. On failure msWebsiteID is cleared.
    ''' </summary>
    Private Function mySelectWebsiteID() As Integer
        Dim iRet As Integer
        Try
            Using f As New frmEMWebsiteConsoleApi
                With f
                    Dim sSelectID As String = ""
                    If Not String.IsNullOrEmpty(msWebsiteID) Then
                        sSelectID = msWebsiteID
                    End If
                    .SelectMessage = "Select the Marketing Website to link to the email."
                    iRet = .SetupForSelect_SendEmails(sSelectID)
                    If iRet = 0 Then
                        If .ListCount = 0 Then
                            iRet = -101
                            msErrorDescription = "You have no marketing websites with 'send' rights. Please exit this feature and create a marketing website."
                        ElseIf .ListCount = 1 Then
                            msWebsiteID = .ListItemID(0)
                        Else
                            .ShowDialog(Me)
                            If .OK And Not String.IsNullOrEmpty(.SelectedID) Then
                                msWebsiteID = .SelectedID
                            Else
                                mbSelectCampaign_Canceled = True
                            End If
                        End If
                    Else
                        msErrorDescription = .ErrorDescription
                    End If
                End With
            End Using

        Catch ex As Exception
            iRet = -134
            msErrorDescription = "Error in mySelectWebsiteID: " & ex.ToString

        Finally
            If iRet <> 0 Then
                msWebsiteID = ""
            End If
        End Try
        Return iRet
    End Function

    ''' <summary>
    ''' Clears the list view, including its columns, and defines the two columns "Type" at width 110
    ''' and "Name" at width 430.
    ''' </summary>
    Private Function mySetSelectColumns() As Integer
        Dim iRet As Integer
        Try
            Dim sHeadings(2) As String
            Dim iWidths(2) As Integer

            sHeadings(0) = "Type"
            sHeadings(1) = "Name"

            iWidths(0) = 110
            iWidths(1) = 430

            With lvwSelect
                .Clear()
                iRet = .SetColumns(mcSelectColumnCount, sHeadings, iWidths, True)
            End With

        Catch ex As Exception
            iRet = -213
            msErrorDescription = "Unable to set the select list columns: " & ex.ToString
        End Try
        Return iRet
    End Function

    ''' <summary>
    ''' Rebuilds the list view from the parallel arrays, inclusions first and exclusions second.
    ''' Each row's key is the entry's array index as text, which tsbRemove_Click turns back into an
    ''' index. The list must therefore be rebuilt after any change to the arrays. It stops at the
    ''' first row that cannot be added.
    ''' </summary>
    Private Function myLoadSelectList() As Integer
        Dim iRet As Integer
        Try
            If iRet = 0 Then
                iRet = mySetSelectColumns()
            End If
            If iRet = 0 Then
                If miSelectCount > 0 Then
                    lvwSelect.BeginUpdate()

                    Dim sValues(2) As String

                    Dim bExclude As Boolean = False
                    Dim sExclude As String = ""
                    ' For example, with an excluded folder at index 0 and an included category at
                    ' index 1, row "1" (Category) comes first and row "0" shows "EXCLUDE: " before
                    ' the folder name.
                    For iEx As Integer = 0 To 1
                        For i As Integer = 0 To miSelectCount - 1
                            If mbSelectIsRemove(i) = bExclude Then
                                'got one
                                sValues(0) = ""
                                Select Case miSelectTypes(i)
                                    Case AccEMContactsApi.SelectType_Enum.Folder
                                        sValues(0) = "Folder or List"
                                    Case AccEMContactsApi.SelectType_Enum.Category
                                        sValues(0) = "Category"
                                    Case AccEMContactsApi.SelectType_Enum.MarketingWebsite
                                        sValues(0) = "Marketing Website"
                                    Case AccEMContactsApi.SelectType_Enum.MailingList
                                        sValues(0) = "Mailing List"
                                    Case AccEMContactsApi.SelectType_Enum.SentEmailCampaign
                                        sValues(0) = "Campaign"
                                    Case AccEMContactsApi.SelectType_Enum.SentEmailCampaignGroup
                                        sValues(0) = "Campaign Group"
                                    Case AccEMContactsApi.SelectType_Enum.SearchResult
                                        sValues(0) = "Search Result"
                                End Select
                                sValues(1) = sExclude & msSelectNames(i)

                                iRet = lvwSelect.AddRow(i.ToString, sValues)
                                If iRet <> 0 Then
                                    msErrorDescription = "Unable to add the item to the list. " & msSelectNames(i)
                                    Exit For
                                End If
                            End If
                        Next
                        ' Also leaves the outer pass, so the exclusions are not added after a
                        ' failed row.
                        If iRet <> 0 Then
                            Exit For
                        End If

                        bExclude = True
                        sExclude = "EXCLUDE: "
                    Next

                    lvwSelect.EndUpdate()
                End If
            End If
        Catch ex As Exception
            iRet = -1923
            msErrorDescription = "Error in myLoadSelectList: " & ex.ToString
        End Try
        Return iRet
    End Function

    ''' <summary>
    ''' Removes the selected entry by shifting every later entry down one slot and reducing the
    ''' count. With entries A, B, C and A selected, the arrays become B, C, C with a count of 2, and
    ''' the leftover C lies outside the count. A key that does not parse leaves iSel at -1, and the
    ''' range test then ignores it.
    ''' </summary>
    Private Sub tsbRemove_Click(sender As Object, e As EventArgs) Handles tsbRemove.Click
        Dim s As String = lvwSelect.SelectedKey()
        If Not (String.IsNullOrEmpty(s)) Then
            Dim iSel As Integer = -1
            Try
                iSel = CInt(s)
            Catch ex As Exception

            End Try

            If iSel >= 0 And iSel < miSelectCount Then
                For i As Integer = iSel + 1 To miSelectCount - 1
                    msSelectIDs(i - 1) = msSelectIDs(i)
                    msSelectIDs2(i - 1) = msSelectIDs2(i)
                    msSelectNames(i - 1) = msSelectNames(i)
                    miSelectTypes(i - 1) = miSelectTypes(i)
                    mbSelectIsRemove(i - 1) = mbSelectIsRemove(i)
                Next
                miSelectCount -= 1
                ' The recipient set has changed, so the resolved contacts are dropped and will be
                ' loaded again before the summary count or a send.
                mContacts = Nothing

                myLoadSelectList()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each Include and Exclude menu pair calls the same helper and differs only in the exclusion
    ''' flag.
    ''' </summary>
    Private Sub tsmSelectFolder_Click(sender As Object, e As EventArgs) Handles tsmSelectFolder.Click
        If mySelectFolder(False) <> 0 Then
            oaMsgBox(Me, ErrorDescription, "")
        End If
    End Sub

    Private Sub tsmExcludeFolder_Click(sender As Object, e As EventArgs) Handles tsmExcludeFolder.Click
        If mySelectFolder(True) <> 0 Then
            oaMsgBox(Me, ErrorDescription, "")
        End If
    End Sub

    ''' <summary>
    ''' Opens the folder picker at the last folder added. A folder is refused if its ID is already
    ''' listed as a folder (-122) or as a mailing list (-123), whether included or excluded, or if
    ''' it cannot be searched (-124). Otherwise it is added and the list is rebuilt. A cancel in the
    ''' picker returns 0 and does nothing.
    ''' </summary>
    Private Function mySelectFolder(bForExclude As Boolean) As Integer
        Dim iRet As Integer
        Try
            Using f As New frmEMSelectItemApi
                With f
                    iRet = .SetupFormForFolders(mFolderCacheNet, bForExclude, msLastSelectFolderID)
                    If iRet = 0 Then
                        .ShowDialog(Me)
                        If .OK Then
                            'make sure folder isn't already on the list
                            Dim bOnList As Boolean = False
                            Dim sID As String = .SelectID
                            ' The whole list is scanned without stopping, so when several entries
                            ' match, the message of the last match is the one kept.
                            For i As Integer = 0 To miSelectCount - 1
                                If msSelectIDs(i) = sID AndAlso miSelectTypes(i) = AccEMContactsApi.SelectType_Enum.Folder Then
                                    bOnList = True
                                    iRet = -122
                                    msErrorDescription = "The selected item is already in the list."
                                ElseIf msSelectIDs(i) = sID AndAlso miSelectTypes(i) = AccEMContactsApi.SelectType_Enum.MailingList Then
                                    bOnList = True
                                    iRet = -123
                                    msErrorDescription = "The selected item is already in the list, selected as a 'mailing list'."
                                End If
                            Next

                            If bOnList = False Then
                                ' Checked only after the duplicate test passes, so a duplicate is
                                ' reported as a duplicate rather than as unsearchable.
                                If PBSearchScope.ScopeIDIsSearchable(sID) = False Then
                                    'scope (like deleted) doesn't support contacts in search
                                    bOnList = True
                                    iRet = -124
                                    msErrorDescription = "The selected folder can't be searched. Please make another selection."
                                End If
                            End If

                            If bOnList = False Then
                                'add entry
                                mContacts = Nothing
                                ' Remembered only when the folder is actually added, so a refused
                                ' pick does not move the picker's next starting point.
                                msLastSelectFolderID = sID
                                myAddSelect(.SelectName, sID, "", AccEMContactsApi.SelectType_Enum.Folder, bForExclude)
                                iRet = myLoadSelectList()
                            End If
                        End If
                    Else
                        msErrorDescription = .ErrorDescription
                    End If
                End With
            End Using

        Catch ex As Exception
            iRet = -1913
            msErrorDescription = "Error in mySelectFolder: " & ex.ToString
        End Try
        Return iRet
    End Function

    Private Sub tsmSelectCategory_Click(sender As Object, e As EventArgs) Handles tsmSelectCategory.Click
        If mySelectCategory(False) <> 0 Then
            oaMsgBox(Me, ErrorDescription, "")
        End If
    End Sub

    Private Sub tsmExcludeCategory_Click(sender As Object, e As EventArgs) Handles tsmExcludeCategory.Click
        If mySelectCategory(True) <> 0 Then
            oaMsgBox(Me, ErrorDescription, "")
        End If
    End Sub

    ''' <summary>
    ''' Same flow as mySelectFolder for categories, with one duplicate rule: the same category ID
    ''' may not appear twice, whether included or excluded.
    ''' </summary>
    Private Function mySelectCategory(bForExclude As Boolean) As Integer
        Dim iRet As Integer
        Try
            Using f As New frmEMSelectItemApi
                With f
                    iRet = .SetupFormForCategories(mCats, bForExclude)
                    If iRet = 0 Then
                        .ShowDialog(Me)
                        If .OK Then
                            'make sure category isn't already on the list
                            Dim bOnList As Boolean = False
                            Dim sID As String = .SelectID
                            For i As Integer = 0 To miSelectCount - 1
                                If msSelectIDs(i) = sID And miSelectTypes(i) = AccEMContactsApi.SelectType_Enum.Category Then
                                    bOnList = True
                                    iRet = -122
                                    msErrorDescription = "The selected item is already in the list."
                                End If
                            Next

                            If bOnList = False Then
                                'add entry
                                mContacts = Nothing
                                myAddSelect(.SelectName, sID, "", AccEMContactsApi.SelectType_Enum.Category, bForExclude)
                                iRet = myLoadSelectList()
                            End If
                        End If
                    Else
                        msErrorDescription = .ErrorDescription
                    End If
                End With
            End Using

        Catch ex As Exception
            iRet = -1913
            msErrorDescription = "Error in mySelectCategory: " & ex.ToString
        End Try
        Return iRet
    End Function

    Private Sub tsmSelectAMaillingList_Click(sender As Object, e As EventArgs) Handles tsmSelectAMaillingList.Click
        If mySelectMailingList(False) <> 0 Then
            oaMsgBox(Me, ErrorDescription, "")
        End If
    End Sub

    Private Sub tsmExcludeAMailingList_Click(sender As Object, e As EventArgs) Handles tsmExcludeAMailingList.Click
        If mySelectMailingList(True) <> 0 Then
            oaMsgBox(Me, ErrorDescription, "")
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the folder check from the other side: an ID already listed as a mailing list (-122)
    ''' or as a folder (-123) is refused. Mailing lists skip the searchable-scope test.
    ''' </summary>
    Private Function mySelectMailingList(bForExclude As Boolean) As Integer
        Dim iRet As Integer
        Try
            Using f As New frmEMSelectItemApi
                With f
                    iRet = .SetupFormForMailingLists(mFolderCacheNet, bForExclude)
                    If iRet = 0 Then
                        .ShowDialog(Me)
                        If .OK Then
                            'make sure folder isn't already on the list
                            Dim bOnList As Boolean = False
                            Dim sID As String = .SelectID
                            For i As Integer = 0 To miSelectCount - 1
                                If msSelectIDs(i) = sID And miSelectTypes(i) = AccEMContactsApi.SelectType_Enum.MailingList Then
                                    bOnList = True
                                    iRet = -122
                                    msErrorDescription = "The selected item is already in the list."
                                ElseIf msSelectIDs(i) = sID And miSelectTypes(i) = AccEMContactsApi.SelectType_Enum.Folder Then
                                    bOnList = True
                                    iRet = -123
                                    msErrorDescription = "The selected item is already in the list, selected as a 'folder'."
                                End If
                            Next

                            If bOnList = False Then
                                'add entry
                                mContacts = Nothing
                                myAddSelect(.SelectName, sID, "", AccEMContactsApi.SelectType_Enum.MailingList, bForExclude)
                                iRet = myLoadSelectList()
                            End If
                        End If
                    Else
                        msErrorDescription = .ErrorDescription
                    End If
                End With
            End Using

        Catch ex As Exception
            iRet = -1913
            msErrorDescription = "Error in mySelectMailingList: " & ex.ToString
        End Try
        Return iRet
    End Function

    Private Sub tsmMarketingWebsite_Click(sender As Object, e As EventArgs) Handles tsmMarketingWebsite.Click
        If mySelectMarketingWebsite(False) <> 0 Then
            oaMsgBox(Me, ErrorDescription, "")
        End If
    End Sub

    Private Sub tsmExcludeMarketingWebsite_Click(sender As Object, e As EventArgs) Handles tsmExcludeMarketingWebsite.Click
        If mySelectMarketingWebsite(True) <> 0 Then
            oaMsgBox(Me, ErrorDescription, "")
        End If
    End Sub

    ''' <summary>
    ''' A website entry counts as a duplicate only when both of its IDs match an existing website
    ''' entry. The second ID is stored with it and later passed to GetContacts.
    ''' </summary>
    Private Function mySelectMarketingWebsite(bForExclude As Boolean) As Integer
        Dim iRet As Integer
        Try
            Using f As New frmEMSelectItemApi
                With f
                    iRet = .SetupFormForWebsites(True, bForExclude)
                    If iRet = 0 Then
                        .ShowDialog(Me)
                        If .OK Then
                            'make sure website isn't already on the list
                            Dim bOnList As Boolean = False
                            Dim sID As String = .SelectID
                            Dim sID2 As String = .SelectID2
                            For i As Integer = 0 To miSelectCount - 1
                                If msSelectIDs(i) = sID AndAlso msSelectIDs2(i) = sID2 AndAlso miSelectTypes(i) = AccEMContactsApi.SelectType_Enum.MarketingWebsite Then
                                    bOnList = True
                                    iRet = -122
                                    msErrorDescription = "The selected item is already in the list."
                                End If
                            Next

                            If bOnList = False Then
                                'add entry
                                mContacts = Nothing
                                myAddSelect(.SelectName, sID, sID2, AccEMContactsApi.SelectType_Enum.MarketingWebsite, bForExclude)
                                iRet = myLoadSelectList()
                            End If
                        End If
                    Else
                        msErrorDescription = .ErrorDescription
                    End If
                End With
            End Using

        Catch ex As Exception
            iRet = -1913
            msErrorDescription = "Error in mySelectMarketingWebsite: " & ex.ToString
        End Try
        Return iRet
    End Function

    Private Sub tsmSentEmailCampaign_Click(sender As Object, e As EventArgs) Handles tsmSentEmailCampaign.Click
        If mySelectSentEmailCampaign(False) <> 0 Then
            oaMsgBox(Me, ErrorDescription, "")
        End If
    End Sub

    Private Sub tsmExcludeSentEmailCampaign_Click(sender As Object, e As EventArgs) Handles tsmExcludeSentEmailCampaign.Click
        If mySelectSentEmailCampaign(True) <> 0 Then
            oaMsgBox(Me, ErrorDescription, "")
        End If
    End Sub

    ''' <summary>
    ''' Sent-campaign entries are identified by the pair of IDs returned by the picker. Only the
    ''' same pair of the same type is refused.
    ''' </summary>
    Private Function mySelectSentEmailCampaign(bForExclude As Boolean) As Integer
        Dim iRet As Integer
        Try
            Using f As New frmEMSelectItemApi
                With f
                    iRet = .SetupFormForCampaigns(bForExclude)
                    If iRet = 0 Then
                        .ShowDialog(Me)
                        If .OK Then
                            'make sure selection isn't already on the list
                            Dim bOnList As Boolean = False
                            Dim sID As String = .SelectID
                            Dim sID2 As String = .SelectID2
                            For i As Integer = 0 To miSelectCount - 1
                                If msSelectIDs(i) = sID And msSelectIDs2(i) = sID2 And miSelectTypes(i) = AccEMContactsApi.SelectType_Enum.SentEmailCampaign Then
                                    bOnList = True
                                    iRet = -122
                                    msErrorDescription = "The selected item is already in the list."
                                End If
                            Next

                            If bOnList = False Then
                                'add entry
                                mContacts = Nothing
                                myAddSelect(.SelectName, sID, sID2, AccEMContactsApi.SelectType_Enum.SentEmailCampaign, bForExclude)
                                iRet = myLoadSelectList()
                            End If
                        End If
                    Else
                        msErrorDescription = .ErrorDescription
                    End If
                End With
            End Using

        Catch ex As Exception
            iRet = -1913
            msErrorDescription = "Error in mySelectSentEmailCampaign: " & ex.ToString
        End Try
        Return iRet
    End Function

    Private Sub tsmSentEmailCampaignGroup_Click(sender As Object, e As EventArgs) Handles tsmSentEmailCampaignGroup.Click
        If mySelectSentEmailCampaignGroup(False) <> 0 Then
            oaMsgBox(Me, ErrorDescription, "")
        End If
    End Sub

    Private Sub tsmExcludeSentEmailCampaignGroup_Click(sender As Object, e As EventArgs) Handles tsmExcludeSentEmailCampaignGroup.Click
        If mySelectSentEmailCampaignGroup(True) <> 0 Then
            oaMsgBox(Me, ErrorDescription, "")
        End If
    End Sub

    ''' <summary>
    ''' Same pair-of-IDs duplicate rule as mySelectSentEmailCampaign, applied to campaign-group
    ''' entries.
    ''' </summary>
    Private Function mySelectSentEmailCampaignGroup(bForExclude As Boolean) As Integer
        Dim iRet As Integer
        Try
            Using f As New frmEMSelectItemApi
                With f
                    iRet = .SetupFormForCampaignGroups(bForExclude)
                    If iRet = 0 Then
                        .ShowDialog(Me)
                        If .OK Then
                            'make sure selection isn't already on the list
                            Dim bOnList As Boolean = False
                            Dim sID As String = .SelectID
                            Dim sID2 As String = .SelectID2
                            For i As Integer = 0 To miSelectCount - 1
                                If msSelectIDs(i) = sID And msSelectIDs2(i) = sID2 And miSelectTypes(i) = AccEMContactsApi.SelectType_Enum.SentEmailCampaignGroup Then
                                    bOnList = True
                                    iRet = -122
                                    msErrorDescription = "The selected item is already in the list."
                                End If
                            Next

                            If bOnList = False Then
                                'add entry
                                mContacts = Nothing
                                myAddSelect(.SelectName, sID, sID2, AccEMContactsApi.SelectType_Enum.SentEmailCampaignGroup, bForExclude)
                                iRet = myLoadSelectList()
                            End If
                        End If
                    Else
                        msErrorDescription = .ErrorDescription
                    End If
                End With
            End Using

        Catch ex As Exception
            iRet = -1913
            msErrorDescription = "Error in mySelectSentEmailCampaignGroup: " & ex.ToString
        End Try
        Return iRet
    End Function

    Private Sub tsmSearchResult_Click(sender As Object, e As EventArgs) Handles tsmSearchResult.Click
        If mySelectSearchResult() <> 0 Then
            oaMsgBox(Me, ErrorDescription, "")
        End If
    End Sub

    ''' <summary>
    ''' Allows a single search-result entry, which is always an inclusion. The current search must
    ''' hold contacts and no search-result entry may already exist. The second test runs again after
    ''' the dialog, so the rule still holds whatever happens while the dialog is open.
    ''' </summary>
    Private Function mySelectSearchResult() As Integer
        Dim iRet As Integer
        Try
            If mSearchResult Is Nothing OrElse mSearchResult.ContactCount <= 0 Then
                iRet = -120
                msErrorDescription = "The current search result is empty. Cancel this operation and perform a search if you wish to use this option."
            End If

            If iRet = 0 Then
                For i As Integer = 0 To miSelectCount - 1
                    If miSelectTypes(i) = AccEMContactsApi.SelectType_Enum.SearchResult Then
                        iRet = -121
                        msErrorDescription = "Please remove the existing 'Search Result' item then add your new selection."
                    End If
                Next
            End If

            If iRet = 0 Then
                Using f As New frmEMSelectItemApi
                    With f
                        iRet = .SetupFormForSearchResult(mSearchResult, msCurrentEntryID)
                        If iRet = 0 Then
                            .ShowDialog(Me)
                            If .OK Then
                                'make sure selection isn't already on the list
                                Dim bOnList As Boolean = False
                                Dim sID As String = .SelectID
                                Dim sID2 As String = .SelectID2
                                For i As Integer = 0 To miSelectCount - 1
                                    If miSelectTypes(i) = AccEMContactsApi.SelectType_Enum.SearchResult Then
                                        bOnList = True
                                        iRet = -122
                                        msErrorDescription = "Please remove the existing 'Search Result' item then add your new selection."
                                    End If
                                Next

                                If bOnList = False Then
                                    'add entry
                                    mContacts = Nothing
                                    ' The first ID is "all", "checked" or something else, and in
                                    ' the last case the second ID names one entry. myGetContacts
                                    ' reads them in that way.
                                    myAddSelect(.SelectName, sID, sID2, AccEMContactsApi.SelectType_Enum.SearchResult, False)
                                    iRet = myLoadSelectList()
                                End If
                            End If
                        Else
                            msErrorDescription = .ErrorDescription
                        End If
                    End With
                End Using
            End If

        Catch ex As Exception
            iRet = -1913
            msErrorDescription = "Error in mySelectSearchResult: " & ex.ToString
        End Try
        Return iRet
    End Function

    ''' <summary>
    ''' Grows each array to count plus one, keeping its contents, then writes the new entry at index
    ''' count. After a removal the arrays may already be that size, and the resize then just keeps
    ''' them. Exceptions go back to the caller's Catch.
    ''' </summary>
    Private Sub myAddSelect(sSelectName As String, sSelectID As String, sSelectID2 As String, iSelectType As AccEMContactsApi.SelectType_Enum, bIsRemove As Boolean)
        Try
            ReDim Preserve msSelectNames(miSelectCount)
            ReDim Preserve msSelectIDs(miSelectCount)
            ReDim Preserve msSelectIDs2(miSelectCount)
            ReDim Preserve miSelectTypes(miSelectCount)
            ReDim Preserve mbSelectIsRemove(miSelectCount)

            msSelectNames(miSelectCount) = sSelectName
            msSelectIDs(miSelectCount) = sSelectID
            msSelectIDs2(miSelectCount) = sSelectID2
            miSelectTypes(miSelectCount) = iSelectType
            mbSelectIsRemove(miSelectCount) = bIsRemove
            miSelectCount += 1

        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Prepares and then sends. When preparation fails, the summary is refreshed so that newly
    ''' loaded contact counts show. A message box appears only when there is text, since the
    ''' verification path blanks its message after dealing with the user itself. A stop or abort
    ''' keeps the Terms page with the terms unticked, and success moves on to Complete.
    ''' </summary>
    Private Sub btnSend_Click(sender As Object, e As EventArgs) Handles btnSend.Click
        Try
            If myPrepareToSend() <> 0 Then
                mySetSummaryText()
                If ErrorDescription.Length > 0 Then
                    oaMsgBox(Me, ErrorDescription, "")
                End If
            ElseIf mySendToOutbox() <> 0 Then
                If ErrorDescription.Length > 0 Then
                    oaMsgBox(Me, ErrorDescription, "")
                End If
            ElseIf mSendToOutbox.StopSend Then
                oaMsgBox(Me, "The send was stopped and canceled. No emails were sent.", "Send Emails")
                ' myStepShow clears chkTerms, so the terms must be ticked again before another
                ' attempt. For a quick campaign, each pass through myPrepareToSend creates a new
                ' campaign, and msCampaignID names the latest one.
                myStepShow()
            ElseIf mSendToOutbox.Aborted Then
                Dim sMsg As String = mSendToOutbox.AbortMessage
                oaMsgBox(Me, sMsg, "Send Emails")
                myStepShow()
            Else
                'all done
                myStepNext()
            End If

        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
        End Try
    End Sub

    ''' <summary>
    ''' Fills the Complete page. If the send was stopped, nothing counts as sent. If at least one
    ''' email was added, the success text is written and a log entry goes to the campaign through
    ''' the API. Otherwise the text lists each nonzero reason the contacts were dropped.
    ''' </summary>
    Private Sub myComplete()
        Try
            Dim s As String

            If mSendToOutbox.StopSend Then
                mbEmailsSent = False
                s = "The send was stopped and canceled. No emails were sent."

            ElseIf mSendToOutbox.AddedCount > 0 Then
                'success
                mbEmailsSent = True
                s = myCompleteText()

                ' The log carries the API credentials, the local time zone ID, the campaign ID
                ' (for a quick campaign this is the one just created), the user's full name, and
                ' the same text shown on the page.
                Dim oSave As New SaveLogRequest
                With oSave
                    .aid = ApiCredentials.gApiAid
                    .sid = ApiCredentials.gApiSid
                    .tzid = System.TimeZoneInfo.Local.Id

                    .CampaignID = msCampaignID
                    .Description = "Sent by " & AccLogin4.gCurrentUser.UserFullName
                    .Details = s
                End With
                Dim oSaveApi As New ESendCampaign.SaveLog(ApiHttpClient.gApiHttpClient)
                oSaveApi.DoAction(oSave)

            Else
                'failed
                With mSendToOutbox
                    ' Only nonzero counters are listed. For example, 3 already sent and 2
                    ' unsubscribed give two indented lines under the heading.
                    s = "No emails were sent for the following reasons:" & Environment.NewLine
                    If .AlreadySentCount > 0 Then
                        s &= "    Already was sent the email: " & .AlreadySentCount.ToString & Environment.NewLine
                    End If
                    If .UnsubscribeCount > 0 Then
                        s &= "    Unsubscribed: " & .UnsubscribeCount.ToString & Environment.NewLine
                    End If
                    If .DuplicateCount > 0 Then
                        s &= "    Duplicates in the submitted list: " & .DuplicateCount.ToString & Environment.NewLine
                    End If
                    If .RemovedCustomerCount > 0 Then
                        s &= "    Customers removed: " & .RemovedCustomerCount.ToString & Environment.NewLine
                    End If
                    If .RemovedNonCustomerCount > 0 Then
                        s &= "    Non-Customers removed: " & .RemovedNonCustomerCount.ToString & Environment.NewLine
                    End If
                    If .BadEmailAddressCount > 0 Then
                        s &= "    Bad email address: " & .BadEmailAddressCount.ToString & Environment.NewLine
                    End If
                    If .NoEmailAddressCount > 0 Then
                        s &= "    No email address: " & .NoEmailAddressCount.ToString & Environment.NewLine
                    End If
                End With
            End If

            txtComplete.Text = s

        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the success text: the start time and user, the number of emails added, the total
    ''' removed with a line for each nonzero reason, and then the full selection summary.
    ''' </summary>
    Private Function myCompleteText() As String
        Dim s As String = ""
        Try
            With mSendToOutbox
                s = "The send was successfully started at " & DateTime.Now.ToString & " by " & AccLogin4.gCurrentUser.UserFullName & "." & Environment.NewLine _
                    & Environment.NewLine _
                    & "Number of emails being sent: " & .AddedCount.ToString & Environment.NewLine _
                    & Environment.NewLine

                Dim iCount As Integer
                ' The total is the sum of the seven removal counters. For example, 3 already sent,
                ' 1 duplicate and 2 bad addresses give 6, followed by three detail lines.
                iCount = .AlreadySentCount + .UnsubscribeCount + .DuplicateCount _
                    + .RemovedCustomerCount + .RemovedNonCustomerCount _
                    + .BadEmailAddressCount + .NoEmailAddressCount

                If iCount > 0 Then
                    s = s & "Number of contacts automatically removed from the list: " & iCount.ToString & Environment.NewLine
                    If .AlreadySentCount > 0 Then
                        s &= "    Already was sent the email: " & .AlreadySentCount.ToString & Environment.NewLine
                    End If
                    If .UnsubscribeCount > 0 Then
                        s &= "    Unsubscribed: " & .UnsubscribeCount.ToString & Environment.NewLine
                    End If
                    If .DuplicateCount > 0 Then
                        s &= "    Duplicates in the submitted list: " & .DuplicateCount.ToString & Environment.NewLine
                    End If
                    If .RemovedCustomerCount > 0 Then
                        s &= "    Customers removed: " & .RemovedCustomerCount.ToString & Environment.NewLine
                    End If
                    If .RemovedNonCustomerCount > 0 Then
                        s &= "    Non-Customers removed: " & .RemovedNonCustomerCount.ToString & Environment.NewLine
                    End If
                    If .BadEmailAddressCount > 0 Then
                        s &= "    Bad email address: " & .BadEmailAddressCount.ToString & Environment.NewLine
                    End If
                    If .NoEmailAddressCount > 0 Then
                        s &= "    No email address: " & .NoEmailAddressCount.ToString & Environment.NewLine
                    End If
                End If

            End With
            ' mContacts is loaded by this point, so the summary includes its contact count line.
            s &= Environment.NewLine & myGetSummaryText()

        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
        End Try

        Return s
    End Function

    ''' <summary>
    ''' Lets the user resolve the contacts on demand and then see the count in the summary before
    ''' sending.
    ''' </summary>
    Private Sub btnCalcContacts_Click(sender As Object, e As EventArgs) Handles btnCalcContacts.Click
        If myGetContacts() <> 0 Then
            oaMsgBox(Me, ErrorDescription, "")

        Else
            mySetSummaryText()
        End If
    End Sub

    ''' <summary>
    ''' Resolves the selection list into contacts. The search-result entry becomes a list of entry
    ''' IDs: "all" gives every entry, "checked" gives the checked ones, and otherwise the second ID
    ''' must be a valid non-null GUID in the "B" format and becomes a one-item list. A new contacts
    ''' object then applies every entry along with the chosen website, so that the website's
    ''' unsubscribes are removed.
    ''' </summary>
    Private Function myGetContacts() As Integer
        Dim iRet As Integer
        Try

            Dim lSearchResultIDs As List(Of String) = Nothing

            For i As Integer = 0 To miSelectCount - 1
                If miSelectTypes(i) = AccEMContactsApi.SelectType_Enum.SearchResult Then

                    If msSelectIDs(i) = "all" Then
                        lSearchResultIDs = mSearchResult.GetEntryIDListCollection
                    ElseIf msSelectIDs(i) = "checked" Then
                        lSearchResultIDs = mSearchResult.GetCheckedEntryIDsAsList
                    Else
                        ' A second ID that fails the GUID test leaves the list as Nothing, so no
                        ' search-result IDs are passed on.
                        If AccGuidHelper.IsValidGuidAndNotNullGuid(msSelectIDs2(i), "B") Then
                            lSearchResultIDs = New List(Of String)
                            lSearchResultIDs.Add(msSelectIDs2(i))
                        End If
                    End If

                End If
            Next

            ' A new object is created on every call, so a new resolution never reuses counts from
            ' an earlier selection.
            mContacts = New AccEMContactsApi
            With mContacts
                .SearchResult = lSearchResultIDs
                .WebsiteID = msWebsiteID  'remove website unsubscribes

                .RemoveWebsiteUnsubscribes = True

                iRet = .GetContacts(miSelectCount, msSelectIDs, msSelectIDs2, miSelectTypes, mbSelectIsRemove)
                If iRet <> 0 Then
                    msErrorDescription = .ErrorDescription
                End If
            End With
        Catch ex As Exception
            iRet = -1915
            msErrorDescription = "Error in myGetContacts: " & ex.ToString
        End Try
        Return iRet
    End Function

    ''' <summary>
    ''' Runs the checks before a send in order: terms accepted, the 'From' address fetched again if
    ''' verification was requested earlier, the address verified, contacts loaded and at least one
    ''' present, and finally a quick campaign record created. Each runs only if all earlier ones
    ''' passed, and the wait cursor is restored in Finally.
    ''' </summary>
    Private Function myPrepareToSend() As Integer
        Dim iRet As Integer
        Try
            'we are trusting the forms and only doing basic validation here

            Cursor.Current = Cursors.WaitCursor

            'validate terms and conditions have been accepted
            If chkTerms.Checked = False Then
                iRet = -188
                msErrorDescription = "You must agree to the Terms and Conditions."
            End If

            ' Fetches the address again only after the user asked for a verification email, so a
            ' verification completed in the meantime is seen.
            If iRet = 0 AndAlso mbVerifyEmailSent Then
                mVerifiedEmail = ApiESendCampaign.GetVerifiedEmailCheck(msVerifiedEmailID, msErrorDescription)
                If mVerifiedEmail Is Nothing Then
                    iRet = -101
                ElseIf mVerifiedEmail.IsDeleted Then
                    iRet = -101
                    msErrorDescription = "The 'From' email address linked to the selected campaign has been deleted."
                ElseIf mVerifiedEmail.CanSend = False Then
                    iRet = -102
                    msErrorDescription = "You do not have permission to 'send' emails using the 'From' email address linked to the selected campaign."
                    Dim sOwner As String = mVerifiedEmail.OwnerName
                    If Not (String.IsNullOrWhiteSpace(sOwner)) Then
                        msErrorDescription &= Environment.NewLine & "Ask the owner to give you permission: " & sOwner
                    End If
                Else
                    mbVerifyEmailSent = False
                End If
            End If

            ' An unverified address always stops the send with -144 and a blank message, whatever
            ' the user answers. If the verification email cannot be sent, that call's code and
            ' message replace them.
            If iRet = 0 AndAlso mVerifiedEmail.IsVerified = False Then
                iRet = -144
                msErrorDescription = ""
                Dim sMsg As String = "The email address (" & mVerifiedEmail.EmailAddress & ") linked to the selected campaign is not verified." & Environment.NewLine _
                    & Environment.NewLine _
                    & "Would you like to verify the email address now?"
                If oaMsgBoxYesNo(Me, sMsg, "", False, False) Then
                    mbVerifyEmailSent = True

                    'send the email
                    Dim iret2 As Integer
                    Dim qsSend As New ApiSendVerifyEmail
                    iret2 = qsSend.SendVerifyEmail(mVerifiedEmail.VerifiedEmailID, mWebsite.WebsiteID)
                    If iret2 <> 0 Then
                        'failed to send the email
                        iRet = iret2
                        msErrorDescription = qsSend.ErrorDescription
                    End If

                    If iret2 = 0 Then
                        'mail sent
                        'inform user
                        sMsg = "Check for an email sent to " & mVerifiedEmail.EmailAddress & " and follow the instructions in the email." & Environment.NewLine _
                          & Environment.NewLine _
                          & "Once the email address has been verified, try sending the emails again."
                        oaMsgBox(Me, sMsg, "")
                    End If
                End If
            End If 'if verify email is sent required


            If iRet = 0 Then
                ' Contacts already loaded by Calculate are reused. Any change to the selection set
                ' mContacts back to Nothing, which forces a reload here.
                If (mContacts Is Nothing OrElse mContacts.ContactsLoaded = False) Then
                    iRet = myGetContacts()
                End If
                If iRet = 0 Then
                    If mContacts.ContactCount <= 0 Then
                        iRet = -512
                        msErrorDescription = "The selected items for the contacts to receive the email contain no contacts. For details, review the updated summary." & Environment.NewLine _
                            & Environment.NewLine _
                            & "Please change your contact selections and try again."
                    End If
                End If
            End If

            ' Created only after every other check has passed, so a failed check never leaves an
            ' unused campaign record behind.
            If iRet = 0 AndAlso mbIsQuickCampaign Then
                iRet = myCreateNewQuickCampaign()
                If iRet <> 0 Then
                    mCampaign = Nothing
                End If
            End If

        Catch ex As Exception
            iRet = -1916
            msErrorDescription = "Error in myPrepareToSend: " & ex.ToString
        Finally
            Cursor.Current = Cursors.Default
        End Try
        Return iRet
    End Function

    ''' <summary>
    ''' Builds a create request from the API credentials, the local time zone, the generated name, a
    ''' description naming the document, an empty goal and next action, the name format from the
    ''' settings, the three chosen IDs, and the two checkboxes. A transport failure gives -101 with
    ''' the HTTP message, and a permission denial gives -102. On success msCampaignID is set for
    ''' mySendToOutbox.
    ''' </summary>
    Private Function myCreateNewQuickCampaign() As Integer
        Dim iRet As Integer
        Try
            Dim oNew As New CreateQuickRequest
            With oNew
                .aid = ApiCredentials.gApiAid
                .sid = ApiCredentials.gApiSid
                .tzid = System.TimeZoneInfo.Local.Id

                .Name = msCampaignName_Quick
                .Description = "Quick Campaign Document: " & mDoc.Name
                .Goal = ""
                .NextAction = ""

                .ContactNameFormat = mOptionsEM.ContactNameFormatAsEnum

                .WebsiteID = msWebsiteID
                .VerifiedEmailID = msVerifiedEmailID
                .EmailMergeDocID = msDocID

                .NotifyOnOpenEmail = chkNotifyOpenEmail.Checked

                .SetAllUsersView = chkViewCampaign.Checked
            End With
            Dim oNewApi As New ESendCampaign.CreateQuick(ApiHttpClient.gApiHttpClient)
            If oNewApi.DoAction(oNew) <> 0 Then
                iRet = -101
                msErrorDescription = oNewApi.HttpError.Message
            Else
                Dim oNewR As CreateQuickResult = oNewApi.ResultObject
                If (oNewR.PermissionDenied) Then
                    iRet = -102
                    msErrorDescription = "Permission denied"
                Else
                    msCampaignID = oNewR.CampaignID
                End If
            End If

        Catch ex As Exception
            iRet = -136
            msErrorDescription = "Error in myCreateNewCampaign: " & ex.ToString
        Finally
            ' Any failure leaves mCampaign as Nothing, matching the state of a quick campaign
            ' before it was created.
            If iRet <> 0 Then
                mCampaign = Nothing
            End If
        End Try
        Return iRet
    End Function


    ''' <summary>
    ''' A new sender is created for each send. After SendEmails returns, btnSend_Click and
    ''' myComplete read its flags and counters. The stop dialog exists only while mySendToOutbox
    ''' runs.
    ''' </summary>
    Private WithEvents mSendToOutbox As QUAVABEX.ApiEmailService.ApiSendToOutbox
    Private WithEvents fStop As frmStopPercentNew2

    ''' <summary>
    ''' Shows the stop dialog and updates its progress. DoEvents lets a click on Stop be handled
    ''' during the send even though the wizard itself is disabled. Errors here are ignored so that
    ''' the progress display cannot break a send.
    ''' </summary>
    Private Sub mSendToOutbox_SentEmails(SentCount As Integer, ToSendCount As Integer) Handles mSendToOutbox.SentEmails
        Try
            If fStop IsNot Nothing Then
                fStop.ShowForm(Me)
                fStop.SetProgress(SentCount, ToSendCount)
                Application.DoEvents()
                Application.DoEvents()
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sets StopSend, which the sender checks. Afterwards btnSend_Click reports that nothing was
    ''' sent.
    ''' </summary>
    Private Sub fStop_StopClicked(sender As Object, e As EventArgs) Handles fStop.StopClicked
        If mSendToOutbox IsNot Nothing Then
            mSendToOutbox.StopSend = True
        End If
    End Sub

    ''' <summary>
    ''' Disables the wizard, creates the progress dialog and the sender, and sends to msCampaignID
    ''' using the contacts resolved in myPrepareToSend. Finally re-enables the form, closes the
    ''' dialog and restores the cursor, whatever the outcome.
    ''' </summary>
    Private Function mySendToOutbox() As Integer
        Dim iRet As Integer
        Try

            Cursor.Current = Cursors.WaitCursor

            Me.Enabled = False

            fStop = New frmStopPercentNew2

            mSendToOutbox = New QUAVABEX.ApiEmailService.ApiSendToOutbox

            iRet = mSendToOutbox.SendEmails(msCampaignID, mContacts)
            If iRet <> 0 Then
                msErrorDescription = mSendToOutbox.ErrorDescription
            End If

        Catch ex As Exception
            iRet = -1917
            msErrorDescription = "Error in mySendToOutbox: " & ex.ToString
        Finally
            Me.Enabled = True
            If fStop IsNot Nothing Then
                fStop.Close()
                fStop = Nothing
            End If
            Cursor.Current = Cursors.Default
        End Try
        Return iRet
    End Function

    ''' <summary>
    ''' Resizes the form to fit the screen's working area, at most 800 by 800. Nothing changes when
    ''' the form is already larger than the working area in either direction, and any error is
    ''' ignored.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'position and resize the screen
        Try
            Dim workingArea As Size = My.Computer.Screen.WorkingArea.Size
            If workingArea.Width < Size.Width Then
                Exit Sub
            ElseIf workingArea.Height < Size.Height Then
                Exit Sub
            End If

            Dim frmSize As Size = My.Computer.Screen.WorkingArea.Size
            Dim frmLoc As Point = Me.Location
            ' For example, with a working area 1920 wide and a form 700 wide, the form moves (800
            ' - 700) / 2 = 50 pixels left and becomes 800 wide. With a working area 780 wide, at
            ' least as wide as the form and its minimum width, it moves to X = 0 and becomes 780
            ' wide.
            If workingArea.Width > 800 Then
                frmLoc.X = frmLoc.X - CInt((800 - Me.Size.Width) / 2)
                frmSize.Width = 800
            ElseIf workingArea.Width < Me.MinimumSize.Width Then
                frmLoc.X = 0
                frmSize.Width = Me.MinimumSize.Width
            Else
                frmLoc.X = 0
                frmSize.Width = workingArea.Width
            End If

            ' Same rule for height. A 600-high form on a 1040-high working area moves up 100
            ' pixels and becomes 800 high.
            If workingArea.Height > 800 Then
                frmLoc.Y = frmLoc.Y - CInt((800 - Me.Size.Height) / 2)
                frmSize.Height = 800
            ElseIf workingArea.Height < Me.MinimumSize.Height Then
                frmLoc.Y = 0
                frmSize.Height = Me.MinimumSize.Height
            Else
                frmLoc.Y = 0
                frmSize.Height = workingArea.Height
            End If

            Me.Size = frmSize
            Me.Location = frmLoc

        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
