' Wires the main form's menu items, toolbar buttons, folder-tab trees and small drawing panels to
' routines elsewhere in the program, passing the form itself so those routines can reach its
' controls and state. Most handlers forward a single call, but the folder menu handlers branch on
' which folder tab is selected: they run the real operation only on the search-folder tab and
' otherwise show a fixed explanatory message. Contact new/copy/edit and background printing are
' deferred through timers. A click stores the request in a field (miPopMenuAction or
' mBackgroundQUAVABEXPrintDoc) and enables a short timer whose Tick does the work once and then
' disables itself. Printing also keeps mbPrinting and the print menu items in step so only one
' background print is queued at a time, while tab changes load the chosen tab's tree on demand.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports DorvaZa.Rights
Imports DorvaZa.Options

Namespace QUAVABEX
Partial Public Class DbmainFrm
    Inherits System.Windows.Forms.Form

    ' SR of current selection of FolderID


    Private Sub mnuFile_Labels_SR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFile_Labels_SR.Click
        ' Hands the form to the SR label wizard; any choice of which contacts to print is made
        ' inside the called routine, not here.
        myLabelWizSR(Me)
    End Sub

    Private Sub mnuFile_Labels_ReturnAddress_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFile_Labels_ReturnAddress.Click
        DbMainModPrint.myLabelWizRetAddr(Me)
    End Sub

    Private Sub mnuFile_Labels_Custom_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFile_Labels_Custom.Click
        DbMainModPrint.myLabelWizText(Me)
    End Sub

    Private Sub mnuSR_GroupChange_Address_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSR_GroupChange_Address.Click
        ' The four group-change handlers here (address, phone, e-mail domain, website) each
        ' forward the form to a separate routine; none of them checks the result state or rights
        ' before calling.
        GroupAddressChangeApi(Me)
    End Sub

    Private Sub mnuSR_GroupChange_Phone_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSR_GroupChange_Phone.Click
        GroupPhoneNumberChangeApi(Me)
    End Sub

    Private Sub mnuSR_GroupChange_EmailDomain_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSR_GroupChange_EmailDomain.Click
        GroupEmailDomainChangeApi(Me)
    End Sub

    Private Sub mnuSR_GroupChange_Website_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSR_GroupChange_Website.Click
        GroupWebpageChangeApi(Me)
    End Sub

    ''' <summary>
    ''' The handler name says clear fields, but it is bound to the Field group-change menu item and
    ''' calls the custom-field group change routine.
    ''' </summary>
    Private Sub mnuClearFields_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSR_GroupChange_Field.Click
        myGroupChangeCustomFields(Me)
    End Sub

    Private Sub mnuNewAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContact_NewAction.Click
        DbMainModCalendarNet.NewActionNet(Me)
    End Sub

    Private Sub mnuResultsSetCompanyLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSR_GroupChange_SetCompanyLink.Click
        DbMainModCompanyLink.ResultsSetCompanyLink(Me)
    End Sub

    Private Sub mnuSR_GroupDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSR_GroupDelete.Click
        DbMainModGroupDeleteApi.GroupDelete(Me)
    End Sub

    Private Sub mnuSR_GroupChange_CopyCustom_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSR_GroupChange_CopyCustom.Click
        myGroupCopyCustom(Me)
    End Sub

    Private Sub mnuSR_UndoSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSR_UndoSearch.Click
        ' The Undo Search item goes straight to the display object's RotateSR rather than through
        ' a module routine, so its effect depends only on mSRDisplay's state.
        mSRDisplay.RotateSR()
    End Sub

    Private Sub mnuSR_ClearSR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSR_ClearSR.Click
        myClearSR(Me)
    End Sub

    Private Sub mnuSR_RemoveContact_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSR_RemoveContact.Click
        myRemoveActiveEntry(Me)
    End Sub

    Private Sub mnuSR_SaveToCat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSR_SaveToCat.Click
        mySaveSRtoCategory(Me)
    End Sub

    Private Sub mnuSR_Prev_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSR_Prev.Click
        myActivateSR2(Me)
    End Sub

    Private Sub mnuSR_Merge_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSR_Merge.Click
        mySRMergeAll(Me)
    End Sub


    Private Sub mnuSR_GroupCommon_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSR_GroupCommon.Click
        mySRGroupCommon(Me)
    End Sub

    Private Sub mnuSR_RemoveCommon_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSR_RemoveCommon.Click
        mySRRemoveCommon(Me)
    End Sub

    Private Sub mnuSR_KeepChecked_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSR_KeepChecked.Click
        mySRKeepChecked(Me)
    End Sub

    Private Sub mnuSR_KeepUnchecked_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSR_KeepUnchecked.Click
        mySRKeepUnchecked(Me)
    End Sub

    Private Sub mnuSR_CheckAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSR_CheckAll.Click
        mySRCheckAll(Me)
    End Sub

    Private Sub mnuSR_UncheckAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSR_UncheckAll.Click
        mySRUncheckAll(Me)
    End Sub

    Private Sub mnuSR_CheckRange_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSR_CheckRange.Click
        mySRCheckRange(Me)
    End Sub

    Private Sub mnuSR_Sort_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSR_Sort.Click
        ' Sort passes an empty second argument, leaving any sort choice to mySortSearchResult.
        mySortSearchResult(Me, "")
    End Sub

    ''' <summary>
    ''' Shows a fixed message explaining that the Marketing folder list cannot be edited, although
    ''' contacts in it can be. The folder menu handlers reuse it when the websites tab is selected.
    ''' </summary>
    Private Sub myAboutMarketingFolders()
        Dim sText As String = "The list of Marketing folders is static. You can't add or remove them." & Environment.NewLine & Environment.NewLine & "You can add and remove contacts from these folders as appropriate." & Environment.NewLine & "Some folders are populated automatically by the OA Email Marketing system." & Environment.NewLine & Environment.NewLine & "For more information go to support.vendorapp.example."
        oaMsgBox(Me, sText, "")
    End Sub

    ''' <summary>
    ''' Same pattern as the Marketing message, but it states that contacts cannot be added to or
    ''' removed from Campaign and Campaign Group folders. It is shared by both campaign tabs.
    ''' </summary>
    Private Sub myAboutCampaignFolders()
        Dim sText As String = "The list of Campaign (and Campaign Group) folders is static. You can't add or remove them." & Environment.NewLine & Environment.NewLine & "You can NOT add and remove contacts from these folders." & Environment.NewLine & "The contents of the folders are the statistical results of your campaigns." & Environment.NewLine & "These folders are populated automatically by the OA Email Marketing system." & Environment.NewLine & Environment.NewLine & "For more information go to support.vendorapp.example."
        oaMsgBox(Me, sText, "")
    End Sub

    ''' <summary>
    ''' Import folders get their own fixed message saying contacts cannot be moved in or out
    ''' manually.
    ''' </summary>
    Private Sub myAboutImportFolders()
        Dim sText As String = "The list of Import folders is static. You can't add or remove them." & Environment.NewLine & Environment.NewLine & "You can NOT add and remove contacts from these folders." & Environment.NewLine & "These folders are populated automatically when a user does an import." & Environment.NewLine & Environment.NewLine & "For more information go to support.vendorapp.example."
        oaMsgBox(Me, sText, "")
    End Sub

    Private Sub mnuFolders_New_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFolders_New.Click
        ' Only the search-folder tab creates a folder; the other recognised tabs show their
        ' message instead. If any other tab is selected, such as TabPageSearchAllPB, no branch
        ' matches and the click does nothing.
        If TabControlFolders.SelectedTab Is TabPageSearchFolder Then
            DbMainModFolders.NewFolderNet(Me)
        ElseIf TabControlFolders.SelectedTab Is TabPageSearchWebsites Then
            myAboutMarketingFolders()
        ElseIf TabControlFolders.SelectedTab Is TabPageSearchCampaigns OrElse TabControlFolders.SelectedTab Is TabPageSearchCampaignGroups Then
            myAboutCampaignFolders()
        ElseIf TabControlFolders.SelectedTab Is TabPageSearchImportFolders Then
            myAboutImportFolders()
        End If
    End Sub

    Private Sub mnuFolders_NewList_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFolders_NewList.Click
        If TabControlFolders.SelectedTab Is TabPageSearchFolder Then
            ' The target parent comes from msContentMenuFolderID and msContentMenuFolderFullName,
            ' which this handler reads but does not set. They must already describe the folder the
            ' menu was opened on.
            DbMainModFolders.NewFolderListNet(Me, msContentMenuFolderID, msContentMenuFolderFullName)
        ElseIf TabControlFolders.SelectedTab Is TabPageSearchWebsites Then
            myAboutMarketingFolders()
        ElseIf TabControlFolders.SelectedTab Is TabPageSearchCampaigns OrElse TabControlFolders.SelectedTab Is TabPageSearchCampaignGroups Then
            myAboutCampaignFolders()
        ElseIf TabControlFolders.SelectedTab Is TabPageSearchImportFolders Then
            myAboutImportFolders()
        End If
    End Sub

    Private Sub mnuFolders_Delete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFolders_Delete.Click
        If TabControlFolders.SelectedTab Is TabPageSearchFolder Then
            ' Delete uses the short folder name (msContentMenuFolderName), not the full name used
            ' by New List, together with the same content-menu folder ID.
            DbMainModFolders.DeleteFolderOrListNet(Me, msContentMenuFolderID, msContentMenuFolderName)
        ElseIf TabControlFolders.SelectedTab Is TabPageSearchWebsites Then
            myAboutMarketingFolders()
        ElseIf TabControlFolders.SelectedTab Is TabPageSearchCampaigns OrElse TabControlFolders.SelectedTab Is TabPageSearchCampaignGroups Then
            myAboutCampaignFolders()
        ElseIf TabControlFolders.SelectedTab Is TabPageSearchImportFolders Then
            myAboutImportFolders()
        End If
    End Sub

    Private Sub mnuUndeleteFolder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUndeleteFolder.Click
        DbMainModFolders.UndeleteFolder(Me)
    End Sub

    Private Sub mnuUndeleteList_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUndeleteList.Click
        DbMainModFolders.UndeleteList(Me)
    End Sub

    Private Sub mnuFolders_RemoveContacts_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFolders_RemoveContacts.Click
        ' Remove Contacts is the one folder action with a real operation on two tabs. On the
        ' search-folder tab it removes the SR from the selected folder, and on the websites tab it
        ' calls myWebsiteRemoveContact instead of showing the Marketing message.
        If TabControlFolders.SelectedTab Is TabPageSearchFolder Then
            DbMainModFolders.RemoveSRFromFolderNet(Me, msContentMenuFolderID, msContentMenuFolderName)
        ElseIf TabControlFolders.SelectedTab Is TabPageSearchWebsites Then
            myWebsiteRemoveContact(Me)
        ElseIf TabControlFolders.SelectedTab Is TabPageSearchCampaigns OrElse TabControlFolders.SelectedTab Is TabPageSearchCampaignGroups Then
            myAboutCampaignFolders()
        ElseIf TabControlFolders.SelectedTab Is TabPageSearchImportFolders Then
            myAboutImportFolders()
        End If
    End Sub

    Private Sub mnuFolders_Refresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFolders_Refresh.Click
        If TabControlFolders.SelectedTab Is TabPageSearchFolder Then
            ' Refresh reloads only the search-folder tree. The other tabs are reloaded by
            ' TabControlFolders_SelectedIndexChanged when they are selected.
            DbMainModFolders.RefreshFolderTreeviewNet(Me)
        ElseIf TabControlFolders.SelectedTab Is TabPageSearchWebsites Then
            myAboutMarketingFolders()
        ElseIf TabControlFolders.SelectedTab Is TabPageSearchCampaigns OrElse TabControlFolders.SelectedTab Is TabPageSearchCampaignGroups Then
            myAboutCampaignFolders()
        ElseIf TabControlFolders.SelectedTab Is TabPageSearchImportFolders Then
            myAboutImportFolders()
        End If
    End Sub

    Private Sub mnuFolders_Prop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFolders_Prop.Click
        If TabControlFolders.SelectedTab Is TabPageSearchFolder Then
            ' Properties is opened for the folder identified by msContentMenuFolderID alone.
            DbMainModFolders.FolderPropertiesNet(Me, msContentMenuFolderID)
        ElseIf TabControlFolders.SelectedTab Is TabPageSearchWebsites Then
            myAboutMarketingFolders()
        ElseIf TabControlFolders.SelectedTab Is TabPageSearchCampaigns OrElse TabControlFolders.SelectedTab Is TabPageSearchCampaignGroups Then
            myAboutCampaignFolders()
        ElseIf TabControlFolders.SelectedTab Is TabPageSearchImportFolders Then
            myAboutImportFolders()
        End If
    End Sub

    Private Sub mnuCategories_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCategories_Create.Click
        myCatsModify(Me)
    End Sub


    Private Sub mnuCategories_Undelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCategories_Undelete.Click
        myCatsUndelete(Me)
    End Sub

    Private Sub mnuSelectEmailClient_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSelectEmailClient.Click
        myEmailClientNew(Me)
    End Sub

    Private Sub mnuTools_DupRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuTools_DupRemove.Click
        DupContactAutoMerge(Me)
    End Sub

    Private Sub mnuTools_MergeContacts_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuTools_MergeContacts.Click
        MergeTwoContactsNet(Me)
    End Sub

    Private Sub mnuTools_UndeleteContact_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuTools_UndeleteContact.Click
        UndeleteContacts(Me)
    End Sub

    ''' <summary>
    ''' Bound to both the Tools menu item and the toolbar import button, so both entry points behave
    ''' identically.
    ''' </summary>
    Private Sub mnuTools_Import_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuTools_Import.Click, tsbMMImport.Click
        ' The user's ImportData right is passed in as an argument and the import routine decides
        ' what to allow; this handler does not block the call itself.
        ImportContactsNet(Me, gPBUserRights.ImportData)
    End Sub

    Private Sub mnuTools_Export_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuTools_Export.Click
        ' Export follows the same pattern, passing the ExportData right through for the export
        ' routine to act on.
        ExportAddressList2(Me, gPBUserRights.ExportData)
    End Sub
    Private Sub mnuTools_IXRERIA_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuTools_IXRERIA.Click
        ' Returns without doing anything when gFeatureStatus.IsDisableStartIXRERIA is set, so the
        ' menu item can stay visible while the action is switched off.
        If gFeatureStatus.IsDisableStartIXRERIA Then Return
        AccAppHelper.StartSELVENO(Me)
    End Sub
    Private Sub mnuTools_StartWord_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuTools_StartWord.Click
        myStartWordProcessor()
    End Sub

    Private Sub mnuTools_Calc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuTools_Calc.Click
        AccAppHelper.ShowCalculator(Me)
    End Sub

    Private Sub mnuTools_Zipcode_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuTools_Zipcode.Click
        ZipcodeUtility(Me)
    End Sub

    Private Sub mnuTools_ZIPDistance_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuTools_ZIPDistance.Click
        ZipDistance(Me)
    End Sub

    Private Sub mnuTools_FindZipCodes_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuTools_FindZipCodes.Click
        FindZipcodes(Me)
    End Sub

    Private Sub mnuAddIn_Enable_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAddIn_Enable.Click

        ShowAddinOptions(Me)
    End Sub

    Private Sub mnuAddIn_AccMenuInMSWord_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAddIn_AccMenuInMSWord.Click
        myAccMenuInMSWord(Me)
    End Sub
    Private Sub mnuAddIn_AccMenuInWP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAddIn_AccMenuInWP.Click
        myAccMenuInWP(Me)
    End Sub


    Private Sub mnuAddIn_OutlookInstall_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAddIn_OutlookInstall.Click
        OutlookSyncInstall(Me)
    End Sub
    Private Sub mnuAddIn_ContactRefSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAddIn_ContactRefSearch.Click
        myContactRefSearch()
    End Sub

    Private Sub myContactRefSearch()
        On Error Resume Next
        ' gbBusyOn returns the busy state that existed before this call. Passing it back to
        ' gBusyOff restores that state rather than forcing busy off, so nested busy sections stay
        ' correct.
        Dim bWasBusy As Boolean = gbBusyOn()
        ReferenceLocatorApi(Me, "")
        ' Focus is put back on panelSR after the search routine returns. Because On Error Resume
        ' Next is active, this line and the busy restore still run if the search raises an error.
        ActiveControl = panelSR
        gBusyOff(bWasBusy)
    End Sub

    Private Sub mnuHelpSubOnlineGuide_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelp_OnlineGuide.Click
        HelpOASupport()
    End Sub

    Private Sub mnuHelp_OAMobile_Click(sender As Object, e As EventArgs) Handles mnuHelp_OAMobile.Click
        DbMainModHelp.HelpOAMobile()
    End Sub

    Private Sub mnuHelpSubOAWebsite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelp_OAWebsite.Click
        HelpOAWebsite()
    End Sub
    Private Sub mnuHelpSubAutoUpdate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelp_AutoUpdate.Click
        HelpUpdate(Me)
    End Sub
    Private Sub mnuHelpSubAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelp_About.Click
        HelpAbout(Me)
    End Sub

    Private Sub mnuAccountAdmins_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAccountAdmins.Click
        HelpAccountAdmins()
    End Sub

    Private Sub mnuHistoryContacts_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuTools_HistoryContacts.Click
        SelectHistoryContact(Me)
    End Sub

    Private Sub mnuHistorySearches_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuTools_HistorySearches.Click
        SelectHistorySearch(Me)
    End Sub

    Private Sub mnuPrefSub0_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrefSub0.Click
        myPrefGeneral(Me)
    End Sub

    Private Sub mnuPrefSub2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrefSub2.Click
        myPrefStartup(Me)
    End Sub


    Private Sub mnuPrefSub4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrefSub4.Click
        DbMainModOptions.myPrefReturnAddressApi(Me)
    End Sub
    Private Sub tsmCustomizeMainScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCustomizeMainScreen.Click
        ' The Folders value tells the customise screen which section to open first; the
        ' double-click handlers further down pass Other.
        myCustomizeMainScreen(CustomizeMainScreenDefault_Enum.Folders) 'User clicked gear icon for folders
    End Sub

    Private Sub mnuPrefSub7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrefSub7.Click
        DbMainModSearchCriteria.myPrefSearchCriteria(Me, 0)
    End Sub

    Private Sub mnuPrefSub8_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrefSub8.Click
        myPrefAdvSearchMode(Me)
    End Sub

    Private Sub mnuPrefSub9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrefSub9.Click
        myPrefSearchInFolder(Me)
    End Sub

    Private Sub mnuPrefSub11_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrefSub11.Click
        myPrefSearchResult(Me)
    End Sub

    Private Sub mnuPrefSub13_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrefSub13.Click
        FolderOptionsNet(Me)
    End Sub

    Private Sub mnuPrefSub14_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrefSub14.Click
        ' Toggles the search-result list display directly on mSRDisplay; no preference routine is
        ' involved.
        mSRDisplay.ToggleDisplayList()
    End Sub

    Private Sub mnuPrefSRTextSize_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrefSRTextSize.Click
        mySelectSRTextSize()

    End Sub
    Private Sub mnuPrefSub15_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrefSub15.Click
        myPrefSortBy(Me)
    End Sub

    Private Sub mnuPrefSub19_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrefSub19.Click
        myPrefWordProcessor(Me)
    End Sub

    Private Sub mnuPrefSub20_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrefSub20.Click
        myPrefSetupPublicDocs(Me)
    End Sub

    Private Sub mnuContact_CopyToClip_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuContact_CopyToClip.Click
        ' Copies the contact whose ID SRDisplay reports for the Current index, so the clipboard
        ' gets the entry active in the result display at the moment of the click.
        CopyContactToClipboard(Me, SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current), False)
    End Sub

    Private Sub mnuContact_Delete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuContact_Delete.Click
        ' The True argument is passed through to DeleteSelectedContactNew unchanged; its handling
        ' is left to that routine.
        DeleteSelectedContactNew(Me, True)
    End Sub

    Private Sub mnuContact_Dial_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuContact_Dial.Click
        DialContact(Me, "", "")
    End Sub

    Private Sub mnuContact_MapDriveTo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuContact_MapDriveTo.Click
        myWebDirectionsTo(Me, "", "")
    End Sub

    Private Sub mnuContact_SendEmail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuContact_SendEmail.Click
        myContactSendEmailNew(Me)
    End Sub

    Private Sub mnuContact_PrintLabel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuContact_PrintLabel.Click
        DbMainModPrint.myLabelWizContact(Me)
    End Sub

    Private Sub mnuContact_MapStreet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuContact_MapStreet.Click
        myWebMap(Me, 0, "", "")
    End Sub

    Private Sub mnuContact_Edit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuContact_Edit.Click
        ' The new, copy and edit actions are not run inside the menu click. The timer fires from
        ' the message loop after this handler returns, so the menu has closed first. The interval
        ' is 10 ms.
        miPopMenuAction = 3
        timerPopMenu.Interval = 10
        timerPopMenu.Enabled = True
    End Sub

    Private Sub mnuContact_New_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuContact_New.Click
        ' Action code 2 makes timerPopMenu_Tick call NewContact. The handler uses the same 10 ms
        ' deferral as Edit.
        miPopMenuAction = 2
        timerPopMenu.Interval = 10
        timerPopMenu.Enabled = True
    End Sub

    Private Sub mnuContact_NewUse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuContact_NewUse.Click
        ' Action code 1 makes timerPopMenu_Tick call NewCopyContact with Nothing as its second
        ' argument.
        miPopMenuAction = 1
        timerPopMenu.Interval = 10
        timerPopMenu.Enabled = True
    End Sub

    ''' <summary>
    ''' Performs the menu action recorded in miPopMenuAction once the menu has closed. On Error
    ''' Resume Next keeps a failure inside the dialog routines from escaping the timer event.
    ''' </summary>
    Private Sub timerPopMenu_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerPopMenu.Tick
        On Error Resume Next

        ' The timer is disabled before the action runs so it fires once per click; otherwise it
        ' would tick again every 10 ms while a modal dialog was open. miPopMenuAction is not
        ' cleared, and values other than 1 to 3 fall through the Select and do nothing.
        timerPopMenu.Enabled = False
        Select Case miPopMenuAction
            Case 1
                ' Each branch activates the form before opening the contact dialog, so the
                ' dialog's owner is in front once the menu has gone.
                Activate()
                NewCopyContact(Me, Nothing)
            Case 2
                Activate()
                NewContact(Me)
            Case 3
                Activate()
                DbMainModContactEdit.EditContact(Me, "")
        End Select
    End Sub


    Private Sub mnuContact_Print_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuContact_Print.Click
        myContactPrint(Me)
    End Sub

    Private Sub mnuContact_EditDocLinks_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuContact_EditDocLinks.Click
        EditContactDocLinks(Me, Nothing)
    End Sub

    Private Sub mnuContact_EditLogs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuContact_EditLogs.Click
        EditContactLogs(Me, Nothing)
    End Sub

    Private Sub mnuContact_EditIntels_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuContact_EditIntels.Click
        EditContactIntels(Me, Nothing)
    End Sub

    Private Sub mnuContact_EditLinks_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuContact_EditLinks.Click
        EditContactLinks(Me, Nothing)
    End Sub

    Private Sub mnuContact_Review_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuContact_Review.Click
        ReviewContact(Me, "", False)
    End Sub

    Private Sub mnuContact_EditCats_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuContact_EditCats.Click
        ContactAddToCatsNet(Me)
    End Sub

    Private Sub mnuContact_GotoWebsite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuContact_GotoWebsite.Click
        GotoContactWebsiteNew(Me)
    End Sub

    ''' <summary>
    ''' Runs the background print queued by PrintInBackground. Its first step disables PrnTimer so a
    ''' slow print cannot be started again by another tick.
    ''' </summary>
    Private Sub PrnTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrnTimer.Tick

        Dim lRetval As Integer

        On Error Resume Next

        PrnTimer.Enabled = False
        With mBackgroundQUAVABEXPrintDoc
            ' PrintDocument returns 0 on success. Any other value is reported together with the
            ' document's ErrorDescription, and the method then continues instead of returning
            ' early.
            lRetval = .PrintDocument(Me)
            If lRetval <> 0 Then
                oaMsgBox(Me, "Unable to print the document." & Environment.NewLine & .ErrorDescription, "")
            End If
        End With
        ' Menus are restored and mbPrinting is cleared after the print has either succeeded or
        ' failed. This re-enables PrintInBackground for the next request.
        mySetPrintMenus(True)
        mbPrinting = False
    End Sub

    ''' <summary>
    ''' Reports whether a print is in progress by reading the Stop Print item's visibility rather
    ''' than mbPrinting. This works because mySetPrintMenus shows that item exactly when it hides
    ''' the other print entries.
    ''' </summary>
    Public Function IsPrinting() As Boolean
        On Error Resume Next

        IsPrinting = mnuFile_StopPrint.Visible
    End Function

    ''' <summary>
    ''' Switches the print-related UI as a unit. When bTurnOn is True the print items are shown or
    ''' enabled and Stop Print is hidden; when it is False the opposite holds. Callers pass False
    ''' when a print starts and True when it ends.
    ''' </summary>
    Private Sub mySetPrintMenus(ByVal bTurnOn As Boolean)
        On Error Resume Next

        mnuFile_PrintReview.Visible = bTurnOn
        mnuFile_PrintWiz.Visible = bTurnOn
        mnuFile_Labels.Visible = bTurnOn
        mnuContact_Print.Enabled = bTurnOn
        mnuContact_PrintLabel.Enabled = bTurnOn
        tsbPrintContact.Enabled = bTurnOn

        mnuFile_StopPrint.Visible = Not bTurnOn
    End Sub

    Public Sub PrintInBackground(ByRef uQUAVABEXPrintDoc As QUAVABEXPrintDocument)

        On Error Resume Next

        ' A request made while mbPrinting is True is ignored rather than queued. For example, a
        ' second Print click made before PrnTimer fires has no effect.
        If Not mbPrinting Then
            mbPrinting = True
            mySetPrintMenus(False)
            ' The previous document reference is cleared before the new one is stored. The stored
            ' reference is what PrnTimer_Tick prints.
            mBackgroundQUAVABEXPrintDoc = Nothing
            mBackgroundQUAVABEXPrintDoc = uQUAVABEXPrintDoc
            ' The 1 ms timer lets this method return to its caller, and lets the menus redraw in
            ' their printing state, before PrintDocument blocks the UI thread inside the Tick.
            PrnTimer.Interval = 1 ' wait 1 millisecond and then do actual print
            PrnTimer.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Loads the tree for the newly selected folder tab on each selection. Each loader returns 0 on
    ''' success; on any other value the text it left in msErrorDescription is shown. The
    ''' search-folder tab has no branch here, so selecting it loads nothing.
    ''' </summary>
    Private Sub TabControlFolders_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControlFolders.SelectedIndexChanged

        Try
            If TabControlFolders.SelectedTab Is TabPageSearchCampaigns Then
                If myLoadSearchCampaigns(Me, False, "") <> 0 Then
                    oaMsgBox(Me, msErrorDescription, "")
                End If
            ElseIf TabControlFolders.SelectedTab Is TabPageSearchCampaignGroups Then
                If myLoadSearchCampaignGroups(Me, False, "") <> 0 Then
                    oaMsgBox(Me, msErrorDescription, "")
                End If
            ElseIf TabControlFolders.SelectedTab Is TabPageSearchWebsites Then
                If myLoadSearchWebsites(Me, False, "") <> 0 Then
                    oaMsgBox(Me, msErrorDescription, "")
                End If
            ElseIf TabControlFolders.SelectedTab Is TabPageSearchImportFolders Then
                If myLoadSearchImportFolders(Me, False, "") <> 0 Then
                    oaMsgBox(Me, msErrorDescription, "")
                End If
            ElseIf TabControlFolders.SelectedTab Is TabPageSearchAllPB Then
                ' The AllPB loader takes one argument fewer than the other loaders but follows the
                ' same nonzero-return error convention.
                If myLoadSearchAllPB(Me, False) <> 0 Then
                    oaMsgBox(Me, msErrorDescription, "")
                End If
            End If

        Catch ex As Exception
            ' Exceptions from any loader are caught and shown with their full ToString text, so a
            ' failing tab load leaves the tab selected instead of ending the event.
            oaMsgBox(Me, ex.ToString, "")

        End Try
    End Sub
#Region " Folders Tab "

    ''' <summary>
    ''' Each tree's NodeSelected handler forwards the node to a tab-specific selection routine
    ''' together with the form; the form keeps no per-tab selection state of its own here.
    ''' </summary>
    Private Sub tvFolders_NodeSelected(ByVal sender As Object, ByVal e As CYVEVEXControls.TreeViewSelectEventArgs) Handles tvFolders.NodeSelected
        SelectFolderNode(Me, e.Node)
    End Sub

#End Region

#Region " PB Tab "

    Private Sub tvAllPB_NodeSelected(ByVal sender As Object, ByVal e As CYVEVEXControls.TreeViewSelectEventArgs) Handles tvAllPB.NodeSelected
        SelectAllPBNode(Me, e.Node)
    End Sub

#End Region

#Region " Import Folders Tab "

    Private Sub tvImportFolders_NodeSelected(ByVal sender As Object, ByVal e As CYVEVEXControls.TreeViewSelectEventArgs) Handles tvImportFolders.NodeSelected
        SelectImportFolderNode(Me, e.Node)
    End Sub

#End Region

#Region " Campaigns Tab "

    Private Sub tvCampaigns_NodeSelected(ByVal sender As Object, ByVal e As CYVEVEXControls.TreeViewSelectEventArgs) Handles tvCampaigns.NodeSelected
        SelectCampaignNode(Me, e.Node)
    End Sub

    Private Sub tvCampaignGroups_NodeSelected(ByVal sender As Object, ByVal e As CYVEVEXControls.TreeViewSelectEventArgs) Handles tvCampaignGroups.NodeSelected
        SelectCampaignGroupNode(Me, e.Node)
    End Sub

    Private Sub btnSelectCampaign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectCampaign.Click
        ' The campaign, campaign-group and website select buttons share one convention: a nonzero
        ' return means failure, and msErrorDescription holds the text to show.
        If SelectCampaignForSearch(Me) <> 0 Then
            oaMsgBox(Me, msErrorDescription, "")
        End If
    End Sub

    Private Sub btnSelectCampaignGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectCampaignGroup.Click
        If SelectCampaignGroupForSearch(Me) <> 0 Then
            oaMsgBox(Me, msErrorDescription, "")
        End If
    End Sub

#End Region

#Region " Websites Tab "

    Private Sub tvWebsites_NodeSelected(ByVal sender As Object, ByVal e As CYVEVEXControls.TreeViewSelectEventArgs) Handles tvWebsites.NodeSelected
        SelectWebsiteNode(Me, e.Node)
    End Sub

    Private Sub btnSelectWebsite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectWebsite.Click
        If SelectWebsiteForSearch(Me) <> 0 Then
            oaMsgBox(Me, msErrorDescription, "")
        End If
    End Sub

#End Region

    Private Sub picSearchResult_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picSearchResult.Resize
        On Error Resume Next

        ' Resize events can fire while the form is still being built. mbSetupFormDone makes sure
        ' the display is not measured or drawn before setup has finished.
        If mbSetupFormDone Then
            picSearchResultResize()
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the search-result layout and redraws it. Public, so layout code outside these
    ''' handlers can force the same refresh that a resize triggers.
    ''' </summary>
    Public Sub picSearchResultResize()
        On Error Resume Next

        tsbSaveToCat.Visible = True
        ' CalculateDimensions must run before DrawDisplay so that drawing uses the new panel size
        ' rather than the previous one.
        mSRDisplay.CalculateDimensions()

        ' Display currently active entry
        mSRDisplay.DrawDisplay(-1)
    End Sub

    ''' <summary>
    ''' Paints a two-pixel etched border at the top and bottom of picSearchMore: a dark line over a
    ''' light one at each edge. For example, a panel 100 wide and 20 high gets lines across x 0 to
    ''' 99 at rows 0 and 1 (dark, light) and rows 18 and 19 (dark, light).
    ''' </summary>
    Private Sub picSearchMore_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picSearchMore.Paint
        On Error Resume Next

        Dim lLeft, lRight, lBottom As Integer
        Dim lColor1 As System.Drawing.Color
        Dim lColor2 As System.Drawing.Color
        lColor1 = System.Drawing.SystemColors.ControlDark
        lColor2 = System.Drawing.SystemColors.ControlLightLight

        lLeft = 0
        lRight = picSearchMore.ClientRectangle.Width - 1
        GDIPictureBox.DrawLine(picSearchMore, lLeft, 0, lRight, 0, lColor1)
        lBottom = lBottom + 1
        GDIPictureBox.DrawLine(picSearchMore, lLeft, 1, lRight, 1, lColor2)

        ' The bottom pair starts at Height - 2 so the light line lands on the last visible row,
        ' Height - 1.
        lBottom = picSearchMore.ClientRectangle.Height - 2
        GDIPictureBox.DrawLine(picSearchMore, lLeft, lBottom, lRight, lBottom, lColor1)
        lBottom = lBottom + 1
        GDIPictureBox.DrawLine(picSearchMore, lLeft, lBottom, lRight, lBottom, lColor2)
    End Sub

    Private Sub picSearchMore_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles picSearchMore.Resize
        On Error Resume Next

        If mbSetupFormDone Then

        End If
    End Sub

    Private Sub picSearchMore_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles picSearchMore.DoubleClick
        On Error Resume Next
        ' Double-clicking either the plus or the minus panel opens the same customise screen with
        ' the Other section.
        myCustomizeMainScreen(CustomizeMainScreenDefault_Enum.Other)
    End Sub

    Private Sub picSearchLess_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles picSearchLess.DoubleClick
        On Error Resume Next
        myCustomizeMainScreen(CustomizeMainScreenDefault_Enum.Other) 'User double clicked minus sign at top of  toolbars of left column of main window
    End Sub

    ''' <summary>
    ''' Draws the same etched top and bottom lines as picSearchMore_Paint, using picSearchLess's own
    ''' size.
    ''' </summary>
    Private Sub picSearchLess_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picSearchLess.Paint
        On Error Resume Next

        Dim lLeft, lRight, lBottom As Integer
        Dim lColor1 As System.Drawing.Color
        Dim lColor2 As System.Drawing.Color
        lColor1 = System.Drawing.SystemColors.ControlDark
        lColor2 = System.Drawing.SystemColors.ControlLightLight

        lLeft = 0
        lRight = picSearchLess.ClientRectangle.Width - 1

        GDIPictureBox.DrawLine(picSearchLess, lLeft, 0, lRight, 0, lColor1)
        lBottom = lBottom + 1
        GDIPictureBox.DrawLine(picSearchLess, lLeft, 1, lRight, 1, lColor2)

        lBottom = picSearchLess.ClientRectangle.Height - 2
        GDIPictureBox.DrawLine(picSearchLess, lLeft, lBottom, lRight, lBottom, lColor1)
        lBottom = lBottom + 1
        GDIPictureBox.DrawLine(picSearchLess, lLeft, lBottom, lRight, lBottom, lColor2)
    End Sub
    Private Sub tsbFoldersAreaShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbFoldersAreaShow.Click
        On Error Resume Next


        ' The setting is changed first and myDisplayFoldersArea then applies it, so the stored
        ' preference and the visible layout stay in step. The hide handler below follows the same
        ' order.
        mPBViewSettings.HideFoldersArea = False
        myDisplayFoldersArea()
    End Sub

    Private Sub tsbFoldersAreaHide_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbFoldersAreaHide.Click
        On Error Resume Next


        mPBViewSettings.HideFoldersArea = True
        myDisplayFoldersArea()
    End Sub
    ''' <summary>
    ''' Applies HideFoldersArea to the splitter and to the toolbar. Collapsing Panel1 hides the
    ''' folder area, and exactly one of the Show and Hide buttons stays visible, the one that would
    ''' reverse the current state.
    ''' </summary>
    Private Sub myDisplayFoldersArea()
        On Error Resume Next
        splitFolderNew.Panel1Collapsed = mPBViewSettings.HideFoldersArea
        tsbFoldersAreaHide.Visible = Not mPBViewSettings.HideFoldersArea
        tsbFoldersAreaShow.Visible = mPBViewSettings.HideFoldersArea
    End Sub

    ''' <summary>
    ''' Wraps _RedisplayAllEnabled with no checks or side effects; none of the handlers here read or
    ''' set it.
    ''' </summary>
    Public Property RedisplayAllEnabled() As Boolean
        Get
            Return _RedisplayAllEnabled
        End Get
        Set(ByVal value As Boolean)
            _RedisplayAllEnabled = value
        End Set
    End Property
End Class
End Namespace
