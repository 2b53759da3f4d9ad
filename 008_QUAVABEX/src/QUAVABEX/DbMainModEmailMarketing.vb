' Routes the main form's email-marketing requests to the right dialog and then keeps the form's
' website, campaign and campaign-group search tabs in step with any changes. myMMConsole is the
' entry point: it checks the send-email right, then opens the setup wizard, opens the main console
' directly, or asks the server through myEMFirstTime whether the user is new and opens the wizard
' or myEMShowConsole to match. After a dialog that may have changed data, each affected tab is
' reloaded if it is the selected tab; otherwise its cached list view is dropped and its controls
' are cleared so it reloads when next shown. Methods return 0 on success or a negative code, and
' show their own error messages. myGetOptionsEM keeps the settings cached on the form until its
' refresh flag is set.
Namespace QUAVABEX
Module DbMainModEmailMarketing

    ''' <summary>
    ''' Picks the screen myMMConsole opens. ForceConsole skips the first-time check. Any value other
    ''' than EditDoc or SendEmail that reaches myEMShowConsole opens the main console.
    ''' </summary>
    Public Enum MMConsole_Enum
        SetupWizard
        Console
        EditDoc
        SendEmail
        ForceConsole
    End Enum

    ''' <summary>
    ''' Gives no return value: all failures are shown to the user here or inside the called methods.
    ''' </summary>
    Public Sub myMMConsole(ByVal mainform As DbmainFrm, ByVal e As MMConsole_Enum)
        Dim bBusyPrev As Boolean
        Try
            ' Keeps the previous busy state so that Finally restores it rather than clearing it,
            ' which keeps nested busy sections intact.
            bBusyPrev = gbBusyOn()

            'Check user rights
            If mAccPBUserRights.gPBUserRights.Marketing_SendEmailDisabled Then
                oaMsgBox(mainform, "You do not have permission to use this feature.", "")
            ElseIf e = MMConsole_Enum.SetupWizard Then
                myEMSetupWizard(mainform)
            Else
                ' ForceConsole is passed on as Console so that myEMShowConsole's Select Case takes
                ' its main-console branch.
                If e = MMConsole_Enum.ForceConsole Then
                    myEMShowConsole(mainform, MMConsole_Enum.Console)
                Else
                    Dim bFirstTime As Boolean = False
                    ' A screen opens only when the first-time query returns 0. On failure
                    ' myEMFirstTime has already shown its message, so nothing more happens here.
                    If myEMFirstTime(mainform, bFirstTime) = 0 Then
                        If bFirstTime Then
                            myEMSetupWizard(mainform)
                        Else
                            myEMShowConsole(mainform, e)
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            oaMsgBox(mainform, ex.ToString(), "")
        Finally
            gBusyOff(bBusyPrev)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the marketing options dialog through the helper. If the user saved the options, marks
    ''' the cached settings stale and refreshes the campaign tabs. Returns 0, the helper's error
    ''' code, -211 on an exception, or the code from a tab reload.
    ''' </summary>
    Public Function myShowMarketingOptions(ByVal mainform As DbmainFrm) As Integer
        Dim iReturn As Integer
        Dim bBusyPrev As Boolean
        Dim bOptionsSaved As Boolean
        Dim sMsg As String = ""

        Try
            bBusyPrev = gbBusyOn()

            Dim api As New winformMarketingOptionsHelper()
            iReturn = api.ShowMarketingOptions(mainform)
            ' On failure the helper's error text is kept so that the Finally block can show it.
            If iReturn <> 0 Then
                sMsg = api.ErrorDescription
            Else
                bOptionsSaved = api.IsOptionsSaved
            End If

            api = Nothing

            If iReturn = 0 Then
                If bOptionsSaved Then
                    ' Setting this flag makes the next myGetOptionsEM call fetch the settings from
                    ' the server again instead of using mOptionsEM.
                    mainform.mbOptionsEM_Refresh = True

                    'Update the Search Campaigns tab, if needed
                    If iReturn = 0 Then
                        If mainform.mCampaignListAccessView IsNot Nothing Then
                            ' Only a loaded, non-empty view is touched. A view that is Nothing or
                            ' has no items stays as it is.
                            If mainform.mCampaignListAccessView.Count > 0 Then
                                ' If the tab is visible, it is reloaded in place. Otherwise the
                                ' view is dropped and the controls are cleared, so stale data is
                                ' never shown when the user switches to the tab.
                                If mainform.TabControlFolders.SelectedTab Is mainform.TabPageSearchCampaigns Then
                                    Dim sIDSelected As String = ""
                                    If mainform.cboCampaigns.SelectedItem IsNot Nothing Then
                                        ' The selected item's key is passed to the reload so that
                                        ' the same campaign can stay selected. With no selection,
                                        ' an empty string is passed.
                                        sIDSelected = CType(mainform.cboCampaigns.SelectedItem, AccListBoxItem).ItemKey
                                    End If

                                    iReturn = myLoadSearchCampaigns(mainform, True, sIDSelected)
                                Else
                                    mainform.mCampaignListAccessView = Nothing
                                    mainform.cboCampaigns.Items.Clear()
                                    mainform.tvCampaigns.Nodes.Clear()
                                End If
                            End If
                        End If
                    End If


                    'Update the Search Campaigns Group tab, if needed
                    If iReturn = 0 Then
                        If mainform.mCampaignGroupListAccessView IsNot Nothing Then
                            If mainform.mCampaignGroupListAccessView.Count > 0 Then
                                If mainform.TabControlFolders.SelectedTab Is mainform.TabPageSearchCampaignGroups Then
                                    Dim sIDSelected As String = ""
                                    If mainform.cboCampaignGroups.SelectedItem IsNot Nothing Then
                                        sIDSelected = CType(mainform.cboCampaignGroups.SelectedItem, AccListBoxItem).ItemKey
                                    End If

                                    iReturn = myLoadSearchCampaignGroups(mainform, True, sIDSelected)
                                Else
                                    mainform.mCampaignGroupListAccessView = Nothing
                                    mainform.cboCampaignGroups.Items.Clear()
                                    mainform.tvCampaignGroups.Nodes.Clear()
                                End If
                            End If
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            iReturn = -211
            sMsg = ex.ToString()
            GoTo InnerExit
        Finally
            ' A message appears only for a nonzero result with non-blank text, so a failure that
            ' has no description stays silent.
            If iReturn <> 0 Then
                If Not String.IsNullOrWhiteSpace(sMsg) Then
                    oaMsgBox(mainform, sMsg, "")
                End If
            End If
            gBusyOff(bBusyPrev)
        End Try
InnerExit:
        Return iReturn
    End Function

    ''' <summary>
    ''' Fetches the email-marketing settings only when none are cached or the refresh flag is set.
    ''' Otherwise it returns 0 and leaves the cached object in place. A Nothing result gives -101,
    ''' and an exception gives -654 with its text stored in mainform.ErrorDescription.
    ''' </summary>
    Public Function myGetOptionsEM(ByVal mainform As DbmainFrm) As Integer
        Dim iReturn As Integer
        Try
            If mainform.mOptionsEM Is Nothing OrElse mainform.mbOptionsEM_Refresh Then
                mainform.mOptionsEM = ApiOptions.GetEmailMarketingSettings(mainform.ErrorDescription)
                If mainform.mOptionsEM Is Nothing Then
                    iReturn = -101
                End If
            End If

        Catch ex As Exception
            mainform.ErrorDescription = "Error in myGetOptionsEM:" & ex.ToString()
            iReturn = -654
            GoTo InnerExit
        End Try
InnerExit:
        Return iReturn
    End Function

    ''' <summary>
    ''' Runs the setup wizard with all four assign and create rights turned on. If the wizard
    ''' created a website, it then refreshes the website tab. If the user asked in the wizard to
    ''' open the console, it opens the main console after that. Returns 0, the wizard's setup code,
    ''' -151 on an exception, or a code from the later steps.
    ''' </summary>
    Private Function myEMSetupWizard(ByVal mainform As DbmainFrm) As Integer
        Dim iReturn As Integer
        Dim sMsg As String = ""

        Try

            'Check user rights
            If mAccPBUserRights.gPBUserRights.Marketing_SendEmailDisabled Then
                oaMsgBox(mainform, "You do not have permission to use this feature.", "")
                GoTo InnerExit
            End If

            Dim bWebsiteCreated As Boolean = False
            Dim bOpenConsole As Boolean = False

            Using frmEM As New frmEMSetupWizardApi

                With frmEM
                    .Right_AssignVerifiedEmail = True
                    .Right_AssignWebsite = True
                    .Right_CreateVerifiedEmail = True

                    .Right_CreateWebsite = True


                    ' SetupForm must return 0 before the dialog is shown. Its error text becomes
                    ' the single message shown at InnerExit.
                    iReturn = .SetupForm()
                    If iReturn <> 0 Then
                        sMsg = .ErrorDescription
                    Else
                        .ShowDialog(mainform)
                        ' The wizard's results are read before Close and before Using disposes the
                        ' form.
                        bWebsiteCreated = .NewWebsiteCreated
                        bOpenConsole = .OpenConsole
                        .Close()
                    End If
                End With
            End Using

            If iReturn = 0 Then
                'Update the Search Websites tab, if needed
                If bWebsiteCreated Then
                    ' Unlike the campaign views, the website view is refreshed even when it is
                    ' empty; the only requirement is that it is not Nothing.
                    If mainform.mWebsiteListAccessView IsNot Nothing Then

                        If mainform.TabControlFolders.SelectedTab Is mainform.TabPageSearchWebsites Then
                            Dim sIDSelected As String = ""
                            If mainform.cboWebsites.SelectedItem IsNot Nothing Then
                                sIDSelected = CType(mainform.cboWebsites.SelectedItem, AccListBoxItem).ItemKey
                            End If

                            iReturn = myLoadSearchWebsites(mainform, True, sIDSelected)
                        Else
                            mainform.mWebsiteListAccessView = Nothing
                            mainform.cboWebsites.Items.Clear()
                            mainform.tvWebsites.Nodes.Clear()
                        End If
                    End If
                End If
            End If

            If iReturn = 0 Then
                If bOpenConsole Then
                    ' The console opens only if the website refresh succeeded. The console shows
                    ' its own errors, so sMsg stays empty for that path.
                    iReturn = myEMShowConsole(mainform, MMConsole_Enum.Console)
                End If
            End If

        Catch ex As Exception
            iReturn = -151
            sMsg = ex.ToString
            GoTo InnerExit
        End Try

InnerExit:
        If sMsg.Length > 0 Then
            oaMsgBox(mainform, sMsg, "")
        End If

        Return iReturn
    End Function

    ''' <summary>
    ''' Asks the server whether this user is using email marketing for the first time. The request
    ''' carries the global API credentials and the local time-zone ID. bIsFirstTime is set to False
    ''' first, so any failure reports "not first time". Returns -101 when the call fails, with the
    ''' HTTP error text, or -144 on an exception.
    ''' </summary>
    Private Function myEMFirstTime(ByVal mainform As DbmainFrm, ByRef bIsFirstTime As Boolean) As Integer
        Dim iReturn As Integer
        Dim sMsg As String = ""

        Try

            bIsFirstTime = False

            Dim firstTimeRequest As New DorvaZa.EmailMarketing.FirstTimeRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = TimeZoneInfo.Local.Id,
                .UserID = ApiCredentials.gApiUid
            }
            Dim e As New OaApiClient.EmailMarketing.FirstTime(ApiHttpClient.gApiHttpClient)
            ' A nonzero DoAction result means the request failed, and ResultObject is not read in
            ' that case.
            If e.DoAction(firstTimeRequest) <> 0 Then
                iReturn = -101
                sMsg = e.HttpError.Message
            Else
                bIsFirstTime = e.ResultObject.IsFirstTime
            End If
        Catch ex As Exception
            iReturn = -144
            sMsg = ex.ToString()
            GoTo InnerExit
        End Try
InnerExit:
        If sMsg.Length > 0 Then
            oaMsgBox(mainform, sMsg, "")
        End If

        Return iReturn
    End Function

    ''' <summary>
    ''' Opens the document console, the send-email flow or the main console according to e. It then
    ''' refreshes the website, campaign and campaign-group tabs in that order; each step runs only
    ''' while the result is still 0. mainform.ErrorDescription carries the message shown at
    ''' InnerExit.
    ''' </summary>
    Private Function myEMShowConsole(ByVal mainform As DbmainFrm, ByVal e As MMConsole_Enum) As Integer
        Dim iReturn As Integer
        ' Clears the shared error text so that a description left by an earlier call is not shown
        ' as this call's error.
        mainform.ErrorDescription = ""

        Try
            'Check user rights
            If mAccPBUserRights.gPBUserRights.Marketing_SendEmailDisabled Then
                oaMsgBox(mainform, "You do not have permission to use this feature.", "")
                GoTo InnerExit
            End If

            Select Case e
                Case MMConsole_Enum.EditDoc
                    Using frm As New frmEMEmailMergeDocConsoleApi
                        With frm
                            iReturn = .Setup_Console()
                            If iReturn = 0 Then
                                .ShowDialog(mainform)
                            Else
                                mainform.ErrorDescription = .ErrorDescription
                            End If
                        End With
                    End Using

                Case MMConsole_Enum.SendEmail
                    Dim sendEmails As New AccEMSendEmails()
                    With sendEmails
                        ' The user's "skip how-to" setting is passed in. On success, the possibly
                        ' changed value is written back so that the choice persists in the user
                        ' settings.
                        .SkipHowTo = AccPBGlobals.gPBUserSettings.EmSendWizSkipHowTo


                        ' The send flow receives the form's folder and category caches, the
                        ' current search result and the active contact's entry ID.
                        iReturn = .SendEmails(mainform,
                                                mainform.mFolderCacheNet,
                                                mainform.CategoryCacheNet,
                                                mainform.SRDisplay.CurrentSearchResult,
                                                mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current))
                        If iReturn <> 0 Then
                            mainform.ErrorDescription = .ErrorDescription
                        Else
                            AccPBGlobals.gPBUserSettings.EmSendWizSkipHowTo = .SkipHowTo
                        End If
                    End With
                Case Else
                    Using frm As New frmEMMainConsole()
                        With frm
                            iReturn = .SetupForm(AccPBGlobals.gPBUserSettings,
                                                     mainform.CategoryCacheNet,
                                                     mainform.SRDisplay.CurrentSearchResult,
                                                     mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current))
                            If iReturn = 0 Then
                                .ShowDialog(mainform)
                            Else
                                mainform.ErrorDescription = .ErrorDescription
                            End If
                        End With
                    End Using
            End Select

            If iReturn = 0 Then
                'Update the Search Websites tab, if needed
                If mainform.mWebsiteListAccessView IsNot Nothing Then
                    If mainform.TabControlFolders.SelectedTab Is mainform.TabPageSearchWebsites Then
                        Dim sIDSelected As String = ""
                        If mainform.cboWebsites.SelectedItem IsNot Nothing Then
                            sIDSelected = CType(mainform.cboWebsites.SelectedItem, AccListBoxItem).ItemKey
                        End If

                        iReturn = myLoadSearchWebsites(mainform, True, sIDSelected)
                    Else
                        mainform.mWebsiteListAccessView = Nothing
                        mainform.cboWebsites.Items.Clear()
                        mainform.tvWebsites.Nodes.Clear()
                    End If
                End If
            End If

            If iReturn = 0 Then
                'Update the Search Campaigns tab, if needed
                If mainform.mCampaignListAccessView IsNot Nothing Then
                    If mainform.mCampaignListAccessView.Count > 0 Then
                        If mainform.TabControlFolders.SelectedTab Is mainform.TabPageSearchCampaigns Then
                            Dim sIDSelected As String = ""
                            If mainform.cboCampaigns.SelectedItem IsNot Nothing Then
                                sIDSelected = CType(mainform.cboCampaigns.SelectedItem, AccListBoxItem).ItemKey
                            End If

                            iReturn = myLoadSearchCampaigns(mainform, True, sIDSelected)
                        Else
                            mainform.mCampaignListAccessView = Nothing
                            mainform.cboCampaigns.Items.Clear()
                            mainform.tvCampaigns.Nodes.Clear()
                        End If
                    End If
                End If
            End If

            'Update the Search Campaigns Group tab, if needed
            If iReturn = 0 Then
                If mainform.mCampaignGroupListAccessView IsNot Nothing Then
                    If mainform.mCampaignGroupListAccessView.Count > 0 Then
                        If mainform.TabControlFolders.SelectedTab Is mainform.TabPageSearchCampaignGroups Then
                            Dim sIDSelected As String = ""
                            If mainform.cboCampaignGroups.SelectedItem IsNot Nothing Then
                                sIDSelected = CType(mainform.cboCampaignGroups.SelectedItem, AccListBoxItem).ItemKey
                            End If

                            iReturn = myLoadSearchCampaignGroups(mainform, True, sIDSelected)
                        Else
                            mainform.mCampaignGroupListAccessView = Nothing
                            mainform.cboCampaignGroups.Items.Clear()
                            mainform.tvCampaignGroups.Nodes.Clear()
                        End If
                    End If
                End If
            End If


        Catch ex As Exception
            iReturn = -144
            mainform.ErrorDescription = ex.ToString()
            GoTo InnerExit
        End Try
InnerExit:
        ' Any screen's setup error, a reload failure that set the description, or an exception is
        ' shown once here.
        If mainform.ErrorDescription.Length > 0 Then
            oaMsgBox(mainform, mainform.ErrorDescription, "")
        End If
        Return iReturn
    End Function


End Module
End Namespace
