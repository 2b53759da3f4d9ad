Namespace QUAVABEX
Partial Class DbmainFrm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DbmainFrm))
        Me.mnuFile_Admin.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile_Admin_UserSettings, Me.mnuFile_Admin_CustomFields, Me.mnuFile_Admin_Sep, Me.mnuFile_Admin_SearchByMyPB, Me.mnu_File_Admin_SearchByUser, Me.mnu_File_Admin_SearchByContactAccessLevel})
        Me.mnuFile_Admin.Name = "mnuFile_Admin"
        Me.mnuFile_Admin.Size = New System.Drawing.Size(253, 22)
        Me.mnuFile_Admin.Text = "Ad&ministrator"
        '
        'mnuFile_Admin_UserSettings
        '
        Me.mnuFile_Admin_UserSettings.Name = "mnuFile_Admin_UserSettings"
        Me.mnuFile_Admin_UserSettings.Size = New System.Drawing.Size(297, 22)
        Me.mnuFile_Admin_UserSettings.Text = "&User Right Settings..."
        '
        'mnuFile_Admin_CustomFields
        '
        Me.mnuFile_Admin_CustomFields.Name = "mnuFile_Admin_CustomFields"
        Me.mnuFile_Admin_CustomFields.Size = New System.Drawing.Size(297, 22)
        Me.mnuFile_Admin_CustomFields.Text = "Accelerator &Menu Add-In Custom Fields..."
        '
        'mnuFile_Admin_Sep
        '
        Me.mnuFile_Admin_Sep.Name = "mnuFile_Admin_Sep"
        Me.mnuFile_Admin_Sep.Size = New System.Drawing.Size(294, 6)
        '
        'mnuFile_Admin_SearchByMyPB
        '
        Me.mnuFile_Admin_SearchByMyPB.Name = "mnuFile_Admin_SearchByMyPB"
        Me.mnuFile_Admin_SearchByMyPB.Size = New System.Drawing.Size(297, 22)
        Me.mnuFile_Admin_SearchByMyPB.Text = "Search by User My Phone Book..."
        '
        'mnu_File_Admin_SearchByUser
        '
        Me.mnu_File_Admin_SearchByUser.Name = "mnu_File_Admin_SearchByUser"
        Me.mnu_File_Admin_SearchByUser.Size = New System.Drawing.Size(297, 22)
        Me.mnu_File_Admin_SearchByUser.Text = "Search for User Created, Edited or Owner..."
        '
        'mnu_File_Admin_SearchByContactAccessLevel
        '
        Me.mnu_File_Admin_SearchByContactAccessLevel.Name = "mnu_File_Admin_SearchByContactAccessLevel"
        Me.mnu_File_Admin_SearchByContactAccessLevel.Size = New System.Drawing.Size(297, 22)
        Me.mnu_File_Admin_SearchByContactAccessLevel.Text = "Search by Contact Access Level..."
        '
        'mnuFile_AdvAdmin
        '
        Me.mnuFile_AdvAdmin.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile_AdvAdmin_ResetToEveryone, Me.mnuFile_AdvAdmin_ContactAccess})
        Me.mnuFile_AdvAdmin.Name = "mnuFile_AdvAdmin"
        Me.mnuFile_AdvAdmin.Size = New System.Drawing.Size(253, 22)
        Me.mnuFile_AdvAdmin.Text = "Advanced Administrator"
        '
        'mnuFile_AdvAdmin_ResetToEveryone
        '
        Me.mnuFile_AdvAdmin_ResetToEveryone.Name = "mnuFile_AdvAdmin_ResetToEveryone"
        Me.mnuFile_AdvAdmin_ResetToEveryone.Size = New System.Drawing.Size(306, 22)
        Me.mnuFile_AdvAdmin_ResetToEveryone.Text = "DANGER - Reset All Contacts to 'Everyone'..."
        '
        'mnuFile_AdvAdmin_ContactAccess
        '
        Me.mnuFile_AdvAdmin_ContactAccess.Name = "mnuFile_AdvAdmin_ContactAccess"
        Me.mnuFile_AdvAdmin_ContactAccess.Size = New System.Drawing.Size(306, 22)
        Me.mnuFile_AdvAdmin_ContactAccess.Text = "DANGER - Set Contact Access Level..."
        '
        'mnuFile_AdminSep
        '
        Me.mnuFile_AdminSep.Name = "mnuFile_AdminSep"
        Me.mnuFile_AdminSep.Size = New System.Drawing.Size(250, 6)
        '
        'mnuFile_Options
        '
        Me.mnuFile_Options.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrefSub0, Me.mnuPrefSub2, Me.mnuPrefSub4, Me.mnuSelectEmailClient, Me.mnuPrefSub5, Me.tsmCustomizeMainScreen, Me.mnuPrefSub7, Me.mnuPrefSub8, Me.mnuPrefSub9, Me.mnuPrefSub10, Me.mnuPrefSub11, Me.mnuPrefSub13, Me.mnuToggleFastSearch, Me.mnuPrefSub14, Me.mnuPrefSRTextSize, Me.mnuPrefSub15, Me.mnuPrefSub18, Me.mnuPrefSub19, Me.mnuPrefSub20})
        Me.mnuFile_Options.Image = My.Resources.Resources.a1_options
        Me.mnuFile_Options.Name = "mnuFile_Options"
        Me.mnuFile_Options.Size = New System.Drawing.Size(253, 22)
        Me.mnuFile_Options.Text = "CRM Options"
        '
        'mnuPrefSub0
        '
        Me.mnuPrefSub0.Name = "mnuPrefSub0"
        Me.mnuPrefSub0.Size = New System.Drawing.Size(237, 22)
        Me.mnuPrefSub0.Text = "&General..."
        '
        'mnuPrefSub2
        '
        Me.mnuPrefSub2.Name = "mnuPrefSub2"
        Me.mnuPrefSub2.Size = New System.Drawing.Size(237, 22)
        Me.mnuPrefSub2.Text = "On Startup..."
        '
        'mnuPrefSub4
        '
        Me.mnuPrefSub4.Name = "mnuPrefSub4"
        Me.mnuPrefSub4.Size = New System.Drawing.Size(237, 22)
        Me.mnuPrefSub4.Text = "&Return Address.."
        '
        'mnuSelectEmailClient
        '
        Me.mnuSelectEmailClient.Name = "mnuSelectEmailClient"
        Me.mnuSelectEmailClient.Size = New System.Drawing.Size(237, 22)
        Me.mnuSelectEmailClient.Text = "Send Email Settings..."
        '
        'mnuPrefSub5
        '
        Me.mnuPrefSub5.Name = "mnuPrefSub5"
        Me.mnuPrefSub5.Size = New System.Drawing.Size(234, 6)
        '
        'tsmCustomizeMainScreen
        '
        Me.tsmCustomizeMainScreen.Name = "tsmCustomizeMainScreen"
        Me.tsmCustomizeMainScreen.Size = New System.Drawing.Size(237, 22)
        Me.tsmCustomizeMainScreen.Text = "Customize Main Screen..."
        '
        'mnuPrefSub7
        '
        Me.mnuPrefSub7.Name = "mnuPrefSub7"
        Me.mnuPrefSub7.Size = New System.Drawing.Size(237, 22)
        Me.mnuPrefSub7.Text = "&Customize Search Criteria..."
        '
        'mnuPrefSub8
        '
        Me.mnuPrefSub8.Name = "mnuPrefSub8"
        Me.mnuPrefSub8.Size = New System.Drawing.Size(237, 22)
        Me.mnuPrefSub8.Text = "Toggle &Advanced Search Mode"
        '
        'mnuPrefSub9
        '
        Me.mnuPrefSub9.Name = "mnuPrefSub9"
        Me.mnuPrefSub9.Size = New System.Drawing.Size(237, 22)
        Me.mnuPrefSub9.Text = "S&earch in Folder Options..."
        '
        'mnuPrefSub10
        '
        Me.mnuPrefSub10.Name = "mnuPrefSub10"
        Me.mnuPrefSub10.Size = New System.Drawing.Size(234, 6)
        '
        'mnuPrefSub11
        '
        Me.mnuPrefSub11.Name = "mnuPrefSub11"
        Me.mnuPrefSub11.Size = New System.Drawing.Size(237, 22)
        Me.mnuPrefSub11.Text = "&Search Result Columns..."
        '
        'mnuPrefSub13
        '
        Me.mnuPrefSub13.Name = "mnuPrefSub13"
        Me.mnuPrefSub13.Size = New System.Drawing.Size(237, 22)
        Me.mnuPrefSub13.Text = "Folder &Options..."
        '
        'mnuToggleFastSearch
        '
        Me.mnuToggleFastSearch.Image = My.Resources.Resources.a2_fastsearchon
        Me.mnuToggleFastSearch.Name = "mnuToggleFastSearch"
        Me.mnuToggleFastSearch.Size = New System.Drawing.Size(237, 22)
        Me.mnuToggleFastSearch.Text = "Toggle Fast Search"
        '
        'mnuPrefSub14
        '
        Me.mnuPrefSub14.Image = My.Resources.Resources.a2_srview
        Me.mnuPrefSub14.Name = "mnuPrefSub14"
        Me.mnuPrefSub14.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.mnuPrefSub14.Size = New System.Drawing.Size(237, 22)
        Me.mnuPrefSub14.Text = "Toggle Search Result &View"
        '
        'mnuPrefSRTextSize
        '
        Me.mnuPrefSRTextSize.Image = My.Resources.Resources.textsize7
        Me.mnuPrefSRTextSize.Name = "mnuPrefSRTextSize"
        Me.mnuPrefSRTextSize.Size = New System.Drawing.Size(237, 22)
        Me.mnuPrefSRTextSize.Text = "Search Result Text Size"
        '
        'mnuPrefSub15
        '
        Me.mnuPrefSub15.Name = "mnuPrefSub15"
        Me.mnuPrefSub15.Size = New System.Drawing.Size(237, 22)
        Me.mnuPrefSub15.Text = "Default Sort on Search..."
        '
        'mnuPrefSub18
        '
        Me.mnuPrefSub18.Name = "mnuPrefSub18"
        Me.mnuPrefSub18.Size = New System.Drawing.Size(234, 6)
        '
        'mnuPrefSub19
        '
        Me.mnuPrefSub19.Name = "mnuPrefSub19"
        Me.mnuPrefSub19.Size = New System.Drawing.Size(237, 22)
        Me.mnuPrefSub19.Text = "Word Processor Path..."
        '
        'mnuPrefSub20
        '
        Me.mnuPrefSub20.Name = "mnuPrefSub20"
        Me.mnuPrefSub20.Size = New System.Drawing.Size(237, 22)
        Me.mnuPrefSub20.Text = "Public Documents Path..."
        '
        'mnuFile_OptionsSep
        '
        Me.mnuFile_OptionsSep.Name = "mnuFile_OptionsSep"
        Me.mnuFile_OptionsSep.Size = New System.Drawing.Size(250, 6)
        '
        'mnuFile_Exit
        '
        Me.mnuFile_Exit.Name = "mnuFile_Exit"
        Me.mnuFile_Exit.Size = New System.Drawing.Size(253, 22)
        Me.mnuFile_Exit.Text = "E&xit..."
        '
        'mnuContact
        '
        Me.mnuContact.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuContact_Edit, Me.mnuContact_Review, Me.mnuContact_CopyToClip, Me.mnuContact_Sep3, Me.mnuContact_EditCats, Me.mnuContact_EditLogs, Me.mnuContact_EditDocLinks, Me.mnuContact_EditLinks, Me.mnuContact_EditIntels, Me.mnuContact_NewAction, Me.mnuContact_Sep1, Me.mnuContact_Delete, Me.mnuContact_Sep2, Me.mnuContact_New, Me.mnuContact_NewUse, Me.mnuContact_Sep5, Me.mnuContact_Print, Me.mnuContact_PrintLabel, Me.mnuContact_Sep6, Me.mnuContact_SendEmail, Me.mnuContact_GotoWebsite, Me.mnuContact_MapStreet, Me.mnuContact_MapDriveTo, Me.mnuContact_Sep7, Me.mnuContact_Dial})
        Me.mnuContact.Name = "mnuContact"
        Me.mnuContact.Size = New System.Drawing.Size(72, 20)
        Me.mnuContact.Text = "&CONTACT"
        '
        'mnuContact_Edit
        '
        Me.mnuContact_Edit.Image = My.Resources.Resources.a1_editcontact
        Me.mnuContact_Edit.Name = "mnuContact_Edit"
        Me.mnuContact_Edit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.mnuContact_Edit.Size = New System.Drawing.Size(364, 22)
        Me.mnuContact_Edit.Text = "&Edit Contact"
        '
        'mnuContact_Review
        '
        Me.mnuContact_Review.Image = My.Resources.Resources.a1_review
        Me.mnuContact_Review.Name = "mnuContact_Review"
        Me.mnuContact_Review.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuContact_Review.Size = New System.Drawing.Size(364, 22)
        Me.mnuContact_Review.Text = "&Review Contact"
        '
        'mnuContact_CopyToClip
        '
        Me.mnuContact_CopyToClip.Name = "mnuContact_CopyToClip"
        Me.mnuContact_CopyToClip.Size = New System.Drawing.Size(364, 22)
        Me.mnuContact_CopyToClip.Text = "Copy to Clipboard"
        '
        'mnuContact_Sep3
        '
        Me.mnuContact_Sep3.Name = "mnuContact_Sep3"
        Me.mnuContact_Sep3.Size = New System.Drawing.Size(361, 6)
        '
        'mnuContact_EditCats
        '
        Me.mnuContact_EditCats.Image = My.Resources.Resources.a2_savecat
        Me.mnuContact_EditCats.Name = "mnuContact_EditCats"
        Me.mnuContact_EditCats.Size = New System.Drawing.Size(364, 22)
        Me.mnuContact_EditCats.Text = "Edit Categories"
        '
        'mnuContact_EditLogs
        '
        Me.mnuContact_EditLogs.Name = "mnuContact_EditLogs"
        Me.mnuContact_EditLogs.Size = New System.Drawing.Size(364, 22)
        Me.mnuContact_EditLogs.Text = "Edit Activity Log"
        '
        'mnuContact_EditDocLinks
        '
        Me.mnuContact_EditDocLinks.Name = "mnuContact_EditDocLinks"
        Me.mnuContact_EditDocLinks.Size = New System.Drawing.Size(364, 22)
        Me.mnuContact_EditDocLinks.Text = "Edit Document Links"
        '
        'mnuContact_EditLinks
        '
        Me.mnuContact_EditLinks.Name = "mnuContact_EditLinks"
        Me.mnuContact_EditLinks.Size = New System.Drawing.Size(364, 22)
        Me.mnuContact_EditLinks.Text = "Edit Contact Links"
        '
        'mnuContact_EditIntels
        '
        Me.mnuContact_EditIntels.Name = "mnuContact_EditIntels"
        Me.mnuContact_EditIntels.Size = New System.Drawing.Size(364, 22)
        Me.mnuContact_EditIntels.Text = "Edit Notations"
        '
        'mnuContact_NewAction
        '
        Me.mnuContact_NewAction.Image = My.Resources.Resources.d_newaction
        Me.mnuContact_NewAction.Name = "mnuContact_NewAction"
        Me.mnuContact_NewAction.Size = New System.Drawing.Size(364, 22)
        Me.mnuContact_NewAction.Text = "New Calendar Item..."
        '
        'mnuContact_Sep1
        '
        Me.mnuContact_Sep1.Name = "mnuContact_Sep1"
        Me.mnuContact_Sep1.Size = New System.Drawing.Size(361, 6)
        '
        'mnuContact_Delete
        '
        Me.mnuContact_Delete.Image = My.Resources.Resources.a1_deletecontact
        Me.mnuContact_Delete.Name = "mnuContact_Delete"
        Me.mnuContact_Delete.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mnuContact_Delete.Size = New System.Drawing.Size(364, 22)
        Me.mnuContact_Delete.Text = "&Delete Contact"
        '
        'mnuContact_Sep2
        '
        Me.mnuContact_Sep2.Name = "mnuContact_Sep2"
        Me.mnuContact_Sep2.Size = New System.Drawing.Size(361, 6)
        '
        'mnuContact_New
        '
        Me.mnuContact_New.Image = My.Resources.Resources.a1_newcontact
        Me.mnuContact_New.Name = "mnuContact_New"
        Me.mnuContact_New.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuContact_New.Size = New System.Drawing.Size(364, 22)
        Me.mnuContact_New.Text = "&New Contact"
        '
        'mnuContact_NewUse
        '
        Me.mnuContact_NewUse.Image = My.Resources.Resources.a1_newusecontact
        Me.mnuContact_NewUse.Name = "mnuContact_NewUse"
        Me.mnuContact_NewUse.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.mnuContact_NewUse.Size = New System.Drawing.Size(364, 22)
        Me.mnuContact_NewUse.Text = "Add a New Contact &Using the Selected Contact"
        '
        'mnuContact_Sep5
        '
        Me.mnuContact_Sep5.Name = "mnuContact_Sep5"
        Me.mnuContact_Sep5.Size = New System.Drawing.Size(361, 6)
        '
        'mnuContact_Print
        '
        Me.mnuContact_Print.Image = My.Resources.Resources.d_print
        Me.mnuContact_Print.Name = "mnuContact_Print"
        Me.mnuContact_Print.Size = New System.Drawing.Size(364, 22)
        Me.mnuContact_Print.Text = "&Print Contact"
        '
        'mnuContact_PrintLabel
        '
        Me.mnuContact_PrintLabel.Name = "mnuContact_PrintLabel"
        Me.mnuContact_PrintLabel.Size = New System.Drawing.Size(364, 22)
        Me.mnuContact_PrintLabel.Text = "Print Contact &Label"
        '
        'mnuContact_Sep6
        '
        Me.mnuContact_Sep6.Name = "mnuContact_Sep6"
        Me.mnuContact_Sep6.Size = New System.Drawing.Size(361, 6)
        '
        'mnuContact_SendEmail
        '
        Me.mnuContact_SendEmail.Image = My.Resources.Resources.a1_sendemail
        Me.mnuContact_SendEmail.Name = "mnuContact_SendEmail"
        Me.mnuContact_SendEmail.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.mnuContact_SendEmail.Size = New System.Drawing.Size(364, 22)
        Me.mnuContact_SendEmail.Text = "&Send Email"
        '
        'mnuContact_GotoWebsite
        '
        Me.mnuContact_GotoWebsite.Name = "mnuContact_GotoWebsite"
        Me.mnuContact_GotoWebsite.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnuContact_GotoWebsite.Size = New System.Drawing.Size(364, 22)
        Me.mnuContact_GotoWebsite.Text = "&Go To Contact Web Site"
        '
        'mnuContact_MapStreet
        '
        Me.mnuContact_MapStreet.Image = My.Resources.Resources.a1_map
        Me.mnuContact_MapStreet.Name = "mnuContact_MapStreet"
        Me.mnuContact_MapStreet.Size = New System.Drawing.Size(364, 22)
        Me.mnuContact_MapStreet.Text = "Map - Street"
        '
        'mnuContact_MapDriveTo
        '
        Me.mnuContact_MapDriveTo.Name = "mnuContact_MapDriveTo"
        Me.mnuContact_MapDriveTo.Size = New System.Drawing.Size(364, 22)
        Me.mnuContact_MapDriveTo.Text = "Driving Directions To"
        '
        'mnuContact_Sep7
        '
        Me.mnuContact_Sep7.Name = "mnuContact_Sep7"
        Me.mnuContact_Sep7.Size = New System.Drawing.Size(361, 6)
        '
        'mnuContact_Dial
        '
        Me.mnuContact_Dial.Image = My.Resources.Resources.a1_dial
        Me.mnuContact_Dial.Name = "mnuContact_Dial"
        Me.mnuContact_Dial.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.mnuContact_Dial.Size = New System.Drawing.Size(364, 22)
        Me.mnuContact_Dial.Text = "D&ial Phone"
        '
        'mnuFolders
        '
        Me.mnuFolders.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFolders_New, Me.mnuFolders_NewList, Me.mnuMailingListFolders, Me.mnuFolders_Sep2, Me.mnuFolders_Delete, Me.mnuUndeleteFolder, Me.mnuUndeleteList, Me.mnuFolders_Sep3, Me.mnuFolders_RemoveContacts, Me.mnuFolders_Sep5, Me.mnuFolders_Refresh, Me.mnuFolders_Prop})
        Me.mnuFolders.Name = "mnuFolders"
        Me.mnuFolders.Size = New System.Drawing.Size(67, 20)
        Me.mnuFolders.Text = "F&OLDERS"
        '
        'mnuFolders_New
        '
        Me.mnuFolders_New.Name = "mnuFolders_New"
        Me.mnuFolders_New.Size = New System.Drawing.Size(284, 22)
        Me.mnuFolders_New.Text = "New &Folder..."
        '
        'mnuFolders_NewList
        '
        Me.mnuFolders_NewList.Name = "mnuFolders_NewList"
        Me.mnuFolders_NewList.Size = New System.Drawing.Size(284, 22)
        Me.mnuFolders_NewList.Text = "New &List..."
        '
        'mnuMailingListFolders
        '
        Me.mnuMailingListFolders.Name = "mnuMailingListFolders"
        Me.mnuMailingListFolders.Size = New System.Drawing.Size(284, 22)
        Me.mnuMailingListFolders.Text = "&Mailing List Folders..."
        '
        'mnuFolders_Sep2
        '
        Me.mnuFolders_Sep2.Name = "mnuFolders_Sep2"
        Me.mnuFolders_Sep2.Size = New System.Drawing.Size(281, 6)
        '
        'mnuFolders_Delete
        '
        Me.mnuFolders_Delete.Name = "mnuFolders_Delete"
        Me.mnuFolders_Delete.Size = New System.Drawing.Size(284, 22)
        Me.mnuFolders_Delete.Text = "&Delete Folder or List..."
        '
        'mnuUndeleteFolder
        '
        Me.mnuUndeleteFolder.Name = "mnuUndeleteFolder"
        Me.mnuUndeleteFolder.Size = New System.Drawing.Size(284, 22)
        Me.mnuUndeleteFolder.Text = "Restore Deleted F&older..."
        '
        'mnuUndeleteList
        '
        Me.mnuUndeleteList.Name = "mnuUndeleteList"
        Me.mnuUndeleteList.Size = New System.Drawing.Size(284, 22)
        Me.mnuUndeleteList.Text = "Restore Deleted L&ist..."
        '
        'mnuFolders_Sep3
        '
        Me.mnuFolders_Sep3.Name = "mnuFolders_Sep3"
        Me.mnuFolders_Sep3.Size = New System.Drawing.Size(281, 6)
        '
        'mnuFolders_RemoveContacts
        '
        Me.mnuFolders_RemoveContacts.Name = "mnuFolders_RemoveContacts"
        Me.mnuFolders_RemoveContacts.Size = New System.Drawing.Size(284, 22)
        Me.mnuFolders_RemoveContacts.Text = "Remove &Contact(s) from Folder or List..."
        '
        'mnuFolders_Sep5
        '
        Me.mnuFolders_Sep5.Name = "mnuFolders_Sep5"
        Me.mnuFolders_Sep5.Size = New System.Drawing.Size(281, 6)
        '
        'mnuFolders_Refresh
        '
        Me.mnuFolders_Refresh.Name = "mnuFolders_Refresh"
        Me.mnuFolders_Refresh.Size = New System.Drawing.Size(284, 22)
        Me.mnuFolders_Refresh.Text = "&Refresh Contact Folders"
        '
        'mnuFolders_Prop
        '
        Me.mnuFolders_Prop.Name = "mnuFolders_Prop"
        Me.mnuFolders_Prop.Size = New System.Drawing.Size(284, 22)
        Me.mnuFolders_Prop.Text = "&Properties..."
        '
        'mnuSR
        '
        Me.mnuSR.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSR_GroupChange, Me.mnuSR_GroupDelete, Me.mnuSR_Group_Sep, Me.mnuSR_UndoSearch, Me.mnuSR_ClearSR, Me.mnuSR_RemoveContact, Me.mnuSR_SaveToCat, Me.mnuSR_Sep2, Me.mnuSR_Prev, Me.mnuSR_Merge, Me.mnuSR_GroupCommon, Me.mnuSR_RemoveCommon, Me.mnuSR_Sep3, Me.mnuSR_KeepChecked, Me.mnuSR_KeepUnchecked, Me.mnuSR_CheckAll, Me.mnuSR_UncheckAll, Me.mnuSR_CheckRange, Me.mnuSR_Sep4, Me.mnuSR_Sort})
        Me.mnuSR.Name = "mnuSR"
        Me.mnuSR.Size = New System.Drawing.Size(63, 20)
        Me.mnuSR.Text = "RES&ULTS"
        '
        'mnuSR_GroupChange
        '
        Me.mnuSR_GroupChange.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSR_GroupChange_Address, Me.mnuSR_GroupChange_Phone, Me.mnuSR_GroupChange_EmailDomain, Me.mnuSR_GroupChange_Website, Me.mnuSR_GroupChange_SetCompanyLink, Me.mnuSR_GroupChange_Field, Me.mnuSR_GroupChange_CopyCustom})
        Me.mnuSR_GroupChange.Name = "mnuSR_GroupChange"
        Me.mnuSR_GroupChange.Size = New System.Drawing.Size(340, 22)
        Me.mnuSR_GroupChange.Text = "Group Change"
        '
        'mnuSR_GroupChange_Address
        '
        Me.mnuSR_GroupChange_Address.Name = "mnuSR_GroupChange_Address"
        Me.mnuSR_GroupChange_Address.Size = New System.Drawing.Size(252, 22)
        Me.mnuSR_GroupChange_Address.Text = "Group A&ddress Change..."
        '
        'mnuSR_GroupChange_Phone
        '
        Me.mnuSR_GroupChange_Phone.Name = "mnuSR_GroupChange_Phone"
        Me.mnuSR_GroupChange_Phone.Size = New System.Drawing.Size(252, 22)
        Me.mnuSR_GroupChange_Phone.Text = "Group &Phone Number Change..."
        '
        'mnuSR_GroupChange_EmailDomain
        '
        Me.mnuSR_GroupChange_EmailDomain.Name = "mnuSR_GroupChange_EmailDomain"
        Me.mnuSR_GroupChange_EmailDomain.Size = New System.Drawing.Size(252, 22)
        Me.mnuSR_GroupChange_EmailDomain.Text = "Group Email Domain Change..."
        '
        'mnuSR_GroupChange_Website
        '
        Me.mnuSR_GroupChange_Website.Name = "mnuSR_GroupChange_Website"
        Me.mnuSR_GroupChange_Website.Size = New System.Drawing.Size(252, 22)
        Me.mnuSR_GroupChange_Website.Text = "Group Website Change..."
        '
        'mnuSR_GroupChange_SetCompanyLink
        '
        Me.mnuSR_GroupChange_SetCompanyLink.Name = "mnuSR_GroupChange_SetCompanyLink"
        Me.mnuSR_GroupChange_SetCompanyLink.Size = New System.Drawing.Size(252, 22)
        Me.mnuSR_GroupChange_SetCompanyLink.Text = "Group Set Company Link..."
        '
        'mnuSR_GroupChange_Field
        '
        Me.mnuSR_GroupChange_Field.Name = "mnuSR_GroupChange_Field"
        Me.mnuSR_GroupChange_Field.Size = New System.Drawing.Size(252, 22)
        Me.mnuSR_GroupChange_Field.Text = "Group Clear or Set Custom Field..."
        '
        'mnuSR_GroupChange_CopyCustom
        '
        Me.mnuSR_GroupChange_CopyCustom.Name = "mnuSR_GroupChange_CopyCustom"
        Me.mnuSR_GroupChange_CopyCustom.Size = New System.Drawing.Size(252, 22)
        Me.mnuSR_GroupChange_CopyCustom.Text = "Group Copy Custom Fields..."
        '
        'mnuSR_GroupDelete
        '
        Me.mnuSR_GroupDelete.Name = "mnuSR_GroupDelete"
        Me.mnuSR_GroupDelete.Size = New System.Drawing.Size(340, 22)
        Me.mnuSR_GroupDelete.Text = "Group &Delete Contacts..."
        '
        'mnuSR_Group_Sep
        '
        Me.mnuSR_Group_Sep.Name = "mnuSR_Group_Sep"
        Me.mnuSR_Group_Sep.Size = New System.Drawing.Size(337, 6)
        '
        'mnuSR_UndoSearch
        '
        Me.mnuSR_UndoSearch.Image = My.Resources.Resources.a2_undo
        Me.mnuSR_UndoSearch.Name = "mnuSR_UndoSearch"
        Me.mnuSR_UndoSearch.Size = New System.Drawing.Size(340, 22)
        Me.mnuSR_UndoSearch.Text = "&Undo Last Search"
        '
        'mnuSR_ClearSR
        '
        Me.mnuSR_ClearSR.Image = My.Resources.Resources.s_clearsr
        Me.mnuSR_ClearSR.Name = "mnuSR_ClearSR"
        Me.mnuSR_ClearSR.Size = New System.Drawing.Size(340, 22)
        Me.mnuSR_ClearSR.Text = "&Clear Current Search Result..."
        '
        'mnuSR_RemoveContact
        '
        Me.mnuSR_RemoveContact.Name = "mnuSR_RemoveContact"
        Me.mnuSR_RemoveContact.Size = New System.Drawing.Size(340, 22)
        Me.mnuSR_RemoveContact.Text = "&Remove Contact from Current Result"
        '
        'mnuSR_SaveToCat
        '
        Me.mnuSR_SaveToCat.Image = My.Resources.Resources.a2_savecat
        Me.mnuSR_SaveToCat.Name = "mnuSR_SaveToCat"
        Me.mnuSR_SaveToCat.Size = New System.Drawing.Size(340, 22)
        Me.mnuSR_SaveToCat.Text = "&Save (or Remove) Contacts to (from) a Category..."
        '
        'mnuSR_Sep2
        '
        Me.mnuSR_Sep2.Name = "mnuSR_Sep2"
        Me.mnuSR_Sep2.Size = New System.Drawing.Size(337, 6)
        '
        'mnuSR_Prev
        '
        Me.mnuSR_Prev.Name = "mnuSR_Prev"
        Me.mnuSR_Prev.Size = New System.Drawing.Size(340, 22)
        Me.mnuSR_Prev.Text = "&Activate Previous Search Result"
        '
        'mnuSR_Merge
        '
        Me.mnuSR_Merge.Image = My.Resources.Resources.a2_mergeall
        Me.mnuSR_Merge.Name = "mnuSR_Merge"
        Me.mnuSR_Merge.Size = New System.Drawing.Size(340, 22)
        Me.mnuSR_Merge.Text = "&Merge All of Previous with Current Result"
        '
        'mnuSR_GroupCommon
        '
        Me.mnuSR_GroupCommon.Image = My.Resources.Resources.a2_groupcommon
        Me.mnuSR_GroupCommon.Name = "mnuSR_GroupCommon"
        Me.mnuSR_GroupCommon.Size = New System.Drawing.Size(340, 22)
        Me.mnuSR_GroupCommon.Text = "&Group Common of Previous and Current Result"
        '
        'mnuSR_RemoveCommon
        '
        Me.mnuSR_RemoveCommon.Image = My.Resources.Resources.a2_removecommon
        Me.mnuSR_RemoveCommon.Name = "mnuSR_RemoveCommon"
        Me.mnuSR_RemoveCommon.Size = New System.Drawing.Size(340, 22)
        Me.mnuSR_RemoveCommon.Text = "Re&move Common of Previous from Current Result"
        '
        'mnuSR_Sep3
        '
        Me.mnuSR_Sep3.Name = "mnuSR_Sep3"
        Me.mnuSR_Sep3.Size = New System.Drawing.Size(337, 6)
        '
        'mnuSR_KeepChecked
        '
        Me.mnuSR_KeepChecked.Image = My.Resources.Resources.a2_check
        Me.mnuSR_KeepChecked.Name = "mnuSR_KeepChecked"
        Me.mnuSR_KeepChecked.Size = New System.Drawing.Size(340, 22)
        Me.mnuSR_KeepChecked.Text = "&Keep Checked Contacts"
        '
        'mnuSR_KeepUnchecked
        '
        Me.mnuSR_KeepUnchecked.Image = My.Resources.Resources.a2_uncheck
        Me.mnuSR_KeepUnchecked.Name = "mnuSR_KeepUnchecked"
        Me.mnuSR_KeepUnchecked.Size = New System.Drawing.Size(340, 22)
        Me.mnuSR_KeepUnchecked.Text = "K&eep Unchecked Contacts"
        '
        'mnuSR_CheckAll
        '
        Me.mnuSR_CheckAll.Name = "mnuSR_CheckAll"
        Me.mnuSR_CheckAll.Size = New System.Drawing.Size(340, 22)
        Me.mnuSR_CheckAll.Text = "C&heck All Contacts"
        '
        'mnuSR_UncheckAll
        '
        Me.mnuSR_UncheckAll.Name = "mnuSR_UncheckAll"
        Me.mnuSR_UncheckAll.Size = New System.Drawing.Size(340, 22)
        Me.mnuSR_UncheckAll.Text = "U&ncheck All Contacts"
        '
        'mnuSR_CheckRange
        '
        Me.mnuSR_CheckRange.Image = My.Resources.Resources.a2_checkall
        Me.mnuSR_CheckRange.Name = "mnuSR_CheckRange"
        Me.mnuSR_CheckRange.Size = New System.Drawing.Size(340, 22)
        Me.mnuSR_CheckRange.Text = "Check/Select Contact Range..."
        '
        'mnuSR_Sep4
        '
        Me.mnuSR_Sep4.Name = "mnuSR_Sep4"
        Me.mnuSR_Sep4.Size = New System.Drawing.Size(337, 6)
        '
        'mnuSR_Sort
        '
        Me.mnuSR_Sort.Name = "mnuSR_Sort"
        Me.mnuSR_Sort.Size = New System.Drawing.Size(340, 22)
        Me.mnuSR_Sort.Text = "Sort &by..."
        '
        'mnuCategories
        '
        Me.mnuCategories.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCategories_Create, Me.mnuCategories_Undelete})
        Me.mnuCategories.Name = "mnuCategories"
        Me.mnuCategories.Size = New System.Drawing.Size(85, 20)
        Me.mnuCategories.Text = "CAT&EGORIES"
        '
        'mnuCategories_Create
        '
        Me.mnuCategories_Create.Name = "mnuCategories_Create"
        Me.mnuCategories_Create.Size = New System.Drawing.Size(318, 22)
        Me.mnuCategories_Create.Text = "Create, Delete or &Modify Category Properties..."
        '
        'mnuCategories_Undelete
        '
        Me.mnuCategories_Undelete.Name = "mnuCategories_Undelete"
        Me.mnuCategories_Undelete.Size = New System.Drawing.Size(318, 22)
        Me.mnuCategories_Undelete.Text = "Restore Deleted Categories..."
        '
        'mnuMarketing
        '
        Me.mnuMarketing.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMarketing_EmailConsole, Me.mnuMarketing_EditDoc, Me.mnuMarketing_SendEmail, Me.mnuMarketing_SetupWizard, Me.ToolStripMenuItem1, Me.mnuMarketing_AlertConsole, Me.ToolStripMenuItem3, Me.mnuMarketing_Options, Me.ToolStripMenuItem4, Me.tsmContactMarketingFolders, Me.tsmContactMailingLists, Me.tsmContactSendMarketingEmail})
        Me.mnuMarketing.Name = "mnuMarketing"
        Me.mnuMarketing.Size = New System.Drawing.Size(84, 20)
        Me.mnuMarketing.Text = "&MARKETING"
        '
        'mnuMarketing_EmailConsole
        '
        Me.mnuMarketing_EmailConsole.Image = My.Resources.Resources.a1_marketing
        Me.mnuMarketing_EmailConsole.Name = "mnuMarketing_EmailConsole"
        Me.mnuMarketing_EmailConsole.Size = New System.Drawing.Size(261, 22)
        Me.mnuMarketing_EmailConsole.Text = "OA Email Marketing Console..."
        '
        'mnuMarketing_EditDoc
        '
        Me.mnuMarketing_EditDoc.Image = My.Resources.Resources.em_editdoc
        Me.mnuMarketing_EditDoc.Name = "mnuMarketing_EditDoc"
        Me.mnuMarketing_EditDoc.Size = New System.Drawing.Size(261, 22)
        Me.mnuMarketing_EditDoc.Text = "Create and Edit Email Documents..."
        '
        'mnuMarketing_SendEmail
        '
        Me.mnuMarketing_SendEmail.Image = My.Resources.Resources.em_sendemail
        Me.mnuMarketing_SendEmail.Name = "mnuMarketing_SendEmail"
        Me.mnuMarketing_SendEmail.Size = New System.Drawing.Size(261, 22)
        Me.mnuMarketing_SendEmail.Text = "Send Marketing Emails..."
        '
        'mnuMarketing_SetupWizard
        '
        Me.mnuMarketing_SetupWizard.Name = "mnuMarketing_SetupWizard"
        Me.mnuMarketing_SetupWizard.Size = New System.Drawing.Size(261, 22)
        Me.mnuMarketing_SetupWizard.Text = "OA Email Marketing Setup Wizard..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(258, 6)
        '
        'mnuMarketing_AlertConsole
        '
        Me.mnuMarketing_AlertConsole.Image = My.Resources.Resources.mm_alert
        Me.mnuMarketing_AlertConsole.Name = "mnuMarketing_AlertConsole"
        Me.mnuMarketing_AlertConsole.Size = New System.Drawing.Size(261, 22)
        Me.mnuMarketing_AlertConsole.Text = "Lead Alert Console..."
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(258, 6)
        '
        'mnuMarketing_Options
        '
        Me.mnuMarketing_Options.Image = My.Resources.Resources.mm_options
        Me.mnuMarketing_Options.Name = "mnuMarketing_Options"
        Me.mnuMarketing_Options.Size = New System.Drawing.Size(261, 22)
        Me.mnuMarketing_Options.Text = "Marketing Options..."
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(258, 6)
        '
        'tsmContactMarketingFolders
        '
        Me.tsmContactMarketingFolders.Image = My.Resources.Resources.d_marketingfolders
        Me.tsmContactMarketingFolders.Name = "tsmContactMarketingFolders"
        Me.tsmContactMarketingFolders.Size = New System.Drawing.Size(261, 22)
        Me.tsmContactMarketingFolders.Text = "Contact Marketing Folders..."
        '
        'tsmContactMailingLists
        '
        Me.tsmContactMailingLists.Image = My.Resources.Resources.d_mailinglists
        Me.tsmContactMailingLists.Name = "tsmContactMailingLists"
        Me.tsmContactMailingLists.Size = New System.Drawing.Size(261, 22)
        Me.tsmContactMailingLists.Text = "Contact Mailing Lists..."
        '
        'tsmContactSendMarketingEmail
        '
        Me.tsmContactSendMarketingEmail.Image = My.Resources.Resources.d_sendemail2
        Me.tsmContactSendMarketingEmail.Name = "tsmContactSendMarketingEmail"
        Me.tsmContactSendMarketingEmail.Size = New System.Drawing.Size(261, 22)
        Me.tsmContactSendMarketingEmail.Text = "Send Marketing Email to Contact..."
        '
        'mnuTools_Sep3
        '
        Me.mnuTools_Sep3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTools_DupRemove, Me.mnuTools_MergeContacts, Me.mnuTools_UndeleteContact, Me.mnuTools_Sep2, Me.mnuTools_HistoryContacts, Me.mnuTools_HistorySearches, Me.mnuToolsSub9, Me.mnuTools_Import, Me.mnuTools_Export, Me.mnuTools_Sep4, Me.mnuTools_IXRERIA, Me.mnuTools_StartWord, Me.mnuTools_Calc, Me.mnuTools_Zipcode, Me.mnuTools_ZIPDistance, Me.mnuTools_FindZipCodes, Me.mnuTools_AddCounty})
        Me.mnuTools_Sep3.Name = "mnuTools_Sep3"
        Me.mnuTools_Sep3.Size = New System.Drawing.Size(54, 20)
        Me.mnuTools_Sep3.Text = "&TOOLS"
        '
        'mnuTools_DupRemove
        '
        Me.mnuTools_DupRemove.Name = "mnuTools_DupRemove"
        Me.mnuTools_DupRemove.Size = New System.Drawing.Size(244, 22)
        Me.mnuTools_DupRemove.Text = "Auto Duplicate Contact Merge..."
        '
        'mnuTools_MergeContacts
        '
        Me.mnuTools_MergeContacts.Name = "mnuTools_MergeContacts"
        Me.mnuTools_MergeContacts.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.mnuTools_MergeContacts.Size = New System.Drawing.Size(244, 22)
        Me.mnuTools_MergeContacts.Text = "Merge 2 Contacts..."
        '
        'mnuTools_UndeleteContact
        '
        Me.mnuTools_UndeleteContact.Name = "mnuTools_UndeleteContact"
        Me.mnuTools_UndeleteContact.Size = New System.Drawing.Size(244, 22)
        Me.mnuTools_UndeleteContact.Text = "Restore Deleted Contacts..."
        '
        'mnuTools_Sep2
        '
        Me.mnuTools_Sep2.Name = "mnuTools_Sep2"
        Me.mnuTools_Sep2.Size = New System.Drawing.Size(241, 6)
        '
        'mnuTools_HistoryContacts
        '
        Me.mnuTools_HistoryContacts.Name = "mnuTools_HistoryContacts"
        Me.mnuTools_HistoryContacts.Size = New System.Drawing.Size(244, 22)
        Me.mnuTools_HistoryContacts.Text = "History - Contacts..."
        '
        'mnuTools_HistorySearches
        '
        Me.mnuTools_HistorySearches.Name = "mnuTools_HistorySearches"
        Me.mnuTools_HistorySearches.Size = New System.Drawing.Size(244, 22)
        Me.mnuTools_HistorySearches.Text = "History - Searches..."
        '
        'mnuToolsSub9
        '
        Me.mnuToolsSub9.Name = "mnuToolsSub9"
        Me.mnuToolsSub9.Size = New System.Drawing.Size(241, 6)
        '
        'mnuTools_Import
        '
        Me.mnuTools_Import.Image = My.Resources.Resources.mmimport
        Me.mnuTools_Import.Name = "mnuTools_Import"
        Me.mnuTools_Import.Size = New System.Drawing.Size(244, 22)
        Me.mnuTools_Import.Text = "Import Contacts..."
        '
        'mnuTools_Export
        '
        Me.mnuTools_Export.Name = "mnuTools_Export"
        Me.mnuTools_Export.Size = New System.Drawing.Size(244, 22)
        Me.mnuTools_Export.Text = "E&xport Address List..."
        '
        'mnuTools_Sep4
        '
        Me.mnuTools_Sep4.Name = "mnuTools_Sep4"
        Me.mnuTools_Sep4.Size = New System.Drawing.Size(241, 6)
        '
        'mnuTools_IXRERIA
        '
        Me.mnuTools_IXRERIA.Image = My.Resources.Resources.toolbar
        Me.mnuTools_IXRERIA.Name = "mnuTools_IXRERIA"
        Me.mnuTools_IXRERIA.Size = New System.Drawing.Size(244, 22)
        Me.mnuTools_IXRERIA.Text = "Accelerator Tool Bar"
        '
        'mnuTools_StartWord
        '
        Me.mnuTools_StartWord.Image = My.Resources.Resources.a1_wp
        Me.mnuTools_StartWord.Name = "mnuTools_StartWord"
        Me.mnuTools_StartWord.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.mnuTools_StartWord.Size = New System.Drawing.Size(244, 22)
        Me.mnuTools_StartWord.Text = "&Word Processor"
        '
        'mnuTools_Calc
        '
        Me.mnuTools_Calc.Name = "mnuTools_Calc"
        Me.mnuTools_Calc.Size = New System.Drawing.Size(244, 22)
        Me.mnuTools_Calc.Text = "&Calculator"
        '
        'mnuTools_Zipcode
        '
        Me.mnuTools_Zipcode.Image = My.Resources.Resources.a1_zipcode
        Me.mnuTools_Zipcode.Name = "mnuTools_Zipcode"
        Me.mnuTools_Zipcode.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.mnuTools_Zipcode.Size = New System.Drawing.Size(244, 22)
        Me.mnuTools_Zipcode.Text = "&ZIP Code Lookup..."
        '
        'mnuTools_ZIPDistance
        '
        Me.mnuTools_ZIPDistance.Image = My.Resources.Resources.a1_zipdistance
        Me.mnuTools_ZIPDistance.Name = "mnuTools_ZIPDistance"
        Me.mnuTools_ZIPDistance.Size = New System.Drawing.Size(244, 22)
        Me.mnuTools_ZIPDistance.Text = "ZIP Code Distance Search..."
        '
        'mnuTools_FindZipCodes
        '
        Me.mnuTools_FindZipCodes.Name = "mnuTools_FindZipCodes"
        Me.mnuTools_FindZipCodes.Size = New System.Drawing.Size(244, 22)
        Me.mnuTools_FindZipCodes.Text = "Add Missing Zip Code..."
        '
        'mnuTools_AddCounty
        '
        Me.mnuTools_AddCounty.Name = "mnuTools_AddCounty"
        Me.mnuTools_AddCounty.Size = New System.Drawing.Size(244, 22)
        Me.mnuTools_AddCounty.Text = "Add County to Addresses..."
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelp_OAWebsite, Me.mnuHelp_OAMobile, Me.mnuHelp_OnlineGuide, Me.mnuAccountAdmins, Me.mnuHelp_Sep1, Me.mnuHelp_AutoUpdate, Me.mnuHelp_Sep2, Me.mnuHelp_About})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(47, 20)
        Me.mnuHelp.Text = "&HELP"
        '
        'mnuHelp_OAWebsite
        '
        Me.mnuHelp_OAWebsite.Name = "mnuHelp_OAWebsite"
        Me.mnuHelp_OAWebsite.Size = New System.Drawing.Size(237, 22)
        Me.mnuHelp_OAWebsite.Text = "&Office Accelerator Website"
        '
        'mnuHelp_OAMobile
        '
        Me.mnuHelp_OAMobile.Image = My.Resources.Resources.oamobile
        Me.mnuHelp_OAMobile.Name = "mnuHelp_OAMobile"
        Me.mnuHelp_OAMobile.Size = New System.Drawing.Size(237, 22)
        Me.mnuHelp_OAMobile.Text = "Launch OA &Mobile"
        '
        'mnuHelp_OnlineGuide
        '
        Me.mnuHelp_OnlineGuide.Name = "mnuHelp_OnlineGuide"
        Me.mnuHelp_OnlineGuide.Size = New System.Drawing.Size(237, 22)
        Me.mnuHelp_OnlineGuide.Text = "Online User Guide and &Support"
        '
        'mnuAccountAdmins
        '
        Me.mnuAccountAdmins.Image = My.Resources.Resources.oamobile
        Me.mnuAccountAdmins.Name = "mnuAccountAdmins"
        Me.mnuAccountAdmins.Size = New System.Drawing.Size(237, 22)
        Me.mnuAccountAdmins.Text = "Your Account Administrators..."
        '
        'mnuHelp_Sep1
        '
        Me.mnuHelp_Sep1.Name = "mnuHelp_Sep1"
        Me.mnuHelp_Sep1.Size = New System.Drawing.Size(234, 6)
        '
        'mnuHelp_AutoUpdate
        '
        Me.mnuHelp_AutoUpdate.Name = "mnuHelp_AutoUpdate"
        Me.mnuHelp_AutoUpdate.Size = New System.Drawing.Size(237, 22)
        Me.mnuHelp_AutoUpdate.Text = "Check for &Updates..."
        '
        'mnuHelp_Sep2
        '
        Me.mnuHelp_Sep2.Name = "mnuHelp_Sep2"
        Me.mnuHelp_Sep2.Size = New System.Drawing.Size(234, 6)
        '
        'mnuHelp_About
        '
        Me.mnuHelp_About.Name = "mnuHelp_About"
        Me.mnuHelp_About.Size = New System.Drawing.Size(237, 22)
        Me.mnuHelp_About.Text = "&About..."
        '
        'mnuAddIn
        '
        Me.mnuAddIn.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddIn_AccMenuInMSWord, Me.mnuAddIn_AccMenuInWP, Me.mnuAddIn_AccMenuSep, Me.mnuAddIn_OutlookInstall, Me.mnuAddIn_OutlookSep, Me.mnuAddIn_ContactRefSearch, Me.mnuAddIn_Enable})
        Me.mnuAddIn.Name = "mnuAddIn"
        Me.mnuAddIn.Size = New System.Drawing.Size(66, 20)
        Me.mnuAddIn.Text = "&ADD-INS"
        '
        'mnuAddIn_AccMenuInMSWord
        '
        Me.mnuAddIn_AccMenuInMSWord.Name = "mnuAddIn_AccMenuInMSWord"
        Me.mnuAddIn_AccMenuInMSWord.Size = New System.Drawing.Size(378, 22)
        Me.mnuAddIn_AccMenuInMSWord.Text = "Install/Remove the Accelerator Menu in Microsoft Word..."
        '
        'mnuAddIn_AccMenuInWP
        '
        Me.mnuAddIn_AccMenuInWP.Name = "mnuAddIn_AccMenuInWP"
        Me.mnuAddIn_AccMenuInWP.Size = New System.Drawing.Size(378, 22)
        Me.mnuAddIn_AccMenuInWP.Text = "Install/Remove the Accelerator Menu in WordPerfect..."
        '
        'mnuAddIn_AccMenuSep
        '
        Me.mnuAddIn_AccMenuSep.Name = "mnuAddIn_AccMenuSep"
        Me.mnuAddIn_AccMenuSep.Size = New System.Drawing.Size(375, 6)
        '
        'mnuAddIn_OutlookInstall
        '
        Me.mnuAddIn_OutlookInstall.Name = "mnuAddIn_OutlookInstall"
        Me.mnuAddIn_OutlookInstall.Size = New System.Drawing.Size(378, 22)
        Me.mnuAddIn_OutlookInstall.Text = "Install the latest Outlook Sync..."
        '
        'mnuAddIn_OutlookSep
        '
        Me.mnuAddIn_OutlookSep.Name = "mnuAddIn_OutlookSep"
        Me.mnuAddIn_OutlookSep.Size = New System.Drawing.Size(375, 6)
        '
        'mnuAddIn_ContactRefSearch
        '
        Me.mnuAddIn_ContactRefSearch.Name = "mnuAddIn_ContactRefSearch"
        Me.mnuAddIn_ContactRefSearch.Size = New System.Drawing.Size(378, 22)
        Me.mnuAddIn_ContactRefSearch.Text = "Contact &Reference Search/Conflict of Interest"
        '
        'mnuAddIn_Enable
        '
        Me.mnuAddIn_Enable.Name = "mnuAddIn_Enable"
        Me.mnuAddIn_Enable.Size = New System.Drawing.Size(378, 22)
        Me.mnuAddIn_Enable.Text = "Enable Add-Ins..."
        '
        'mnuPopupLists
        '
        Me.mnuPopupLists.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPopupLists_New, Me.mnuPopupLists_Sep1, Me.mnuPopupLists_Prop})
        Me.mnuPopupLists.Name = "mnuPopupLists"
        Me.mnuPopupLists.Size = New System.Drawing.Size(80, 20)
        Me.mnuPopupLists.Text = "Popup Lists"
        Me.mnuPopupLists.Visible = False
        '
        'mnuPopupLists_New
        '
        Me.mnuPopupLists_New.Name = "mnuPopupLists_New"
        Me.mnuPopupLists_New.Size = New System.Drawing.Size(144, 22)
        Me.mnuPopupLists_New.Text = "Create &New..."
        '
        'mnuPopupLists_Sep1
        '
        Me.mnuPopupLists_Sep1.Name = "mnuPopupLists_Sep1"
        Me.mnuPopupLists_Sep1.Size = New System.Drawing.Size(141, 6)
        '
        'mnuPopupLists_Prop
        '
        Me.mnuPopupLists_Prop.Name = "mnuPopupLists_Prop"
        Me.mnuPopupLists_Prop.Size = New System.Drawing.Size(144, 22)
        Me.mnuPopupLists_Prop.Text = "&Properties..."
        '
        'timerPopMenu
        '
        Me.timerPopMenu.Interval = 1
        '
        'ButtonPadPic
        '
        Me.ButtonPadPic.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ButtonPadPic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ButtonPadPic.Controls.Add(Me.lblButtonPadCaption)
        Me.ButtonPadPic.Controls.Add(Me.PadBut5)
        Me.ButtonPadPic.Controls.Add(Me.PadBut4)
        Me.ButtonPadPic.Controls.Add(Me.PadBut3)
        Me.ButtonPadPic.Controls.Add(Me.PadBut2)
        Me.ButtonPadPic.Controls.Add(Me.PadBut1)
        Me.ButtonPadPic.Controls.Add(Me.PadBut0)
        Me.ButtonPadPic.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonPadPic.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ButtonPadPic.Location = New System.Drawing.Point(570, 260)
        Me.ButtonPadPic.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonPadPic.Name = "ButtonPadPic"
        Me.ButtonPadPic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonPadPic.Size = New System.Drawing.Size(160, 191)
        Me.ButtonPadPic.TabIndex = 16
        Me.ButtonPadPic.TabStop = True
        Me.ButtonPadPic.Visible = False
        '
        'lblButtonPadCaption
        '
        Me.lblButtonPadCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblButtonPadCaption.Location = New System.Drawing.Point(0, 0)
        Me.lblButtonPadCaption.Name = "lblButtonPadCaption"
        Me.lblButtonPadCaption.Size = New System.Drawing.Size(158, 27)
        Me.lblButtonPadCaption.TabIndex = 93
        Me.lblButtonPadCaption.Text = "x"
        Me.lblButtonPadCaption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PadBut5
        '
        Me.PadBut5.BackColor = System.Drawing.SystemColors.Control
        Me.PadBut5.Cursor = System.Windows.Forms.Cursors.Default
        Me.PadBut5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.PadBut5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PadBut5.Location = New System.Drawing.Point(0, 162)
        Me.PadBut5.Margin = New System.Windows.Forms.Padding(0)
        Me.PadBut5.Name = "PadBut5"
        Me.PadBut5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PadBut5.Size = New System.Drawing.Size(158, 27)
        Me.PadBut5.TabIndex = 92
        Me.PadBut5.TabStop = False
        Me.PadBut5.Text = "x"
        Me.PadBut5.UseVisualStyleBackColor = True
        '
        'PadBut4
        '
        Me.PadBut4.BackColor = System.Drawing.SystemColors.Control
        Me.PadBut4.Cursor = System.Windows.Forms.Cursors.Default
        Me.PadBut4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.PadBut4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PadBut4.Location = New System.Drawing.Point(0, 135)
        Me.PadBut4.Margin = New System.Windows.Forms.Padding(0)
        Me.PadBut4.Name = "PadBut4"
        Me.PadBut4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PadBut4.Size = New System.Drawing.Size(158, 27)
        Me.PadBut4.TabIndex = 91
        Me.PadBut4.TabStop = False
        Me.PadBut4.Text = "x"
        Me.PadBut4.UseVisualStyleBackColor = True
        '
        'PadBut3
        '
        Me.PadBut3.BackColor = System.Drawing.SystemColors.Control
        Me.PadBut3.Cursor = System.Windows.Forms.Cursors.Default
        Me.PadBut3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.PadBut3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PadBut3.Location = New System.Drawing.Point(0, 108)
        Me.PadBut3.Margin = New System.Windows.Forms.Padding(0)
        Me.PadBut3.Name = "PadBut3"
        Me.PadBut3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PadBut3.Size = New System.Drawing.Size(158, 27)
        Me.PadBut3.TabIndex = 90
        Me.PadBut3.TabStop = False
        Me.PadBut3.Text = "x"
        Me.PadBut3.UseVisualStyleBackColor = True
        '
        'PadBut2
        '
        Me.PadBut2.BackColor = System.Drawing.SystemColors.Control
        Me.PadBut2.Cursor = System.Windows.Forms.Cursors.Default
        Me.PadBut2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.PadBut2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PadBut2.Location = New System.Drawing.Point(0, 81)
        Me.PadBut2.Margin = New System.Windows.Forms.Padding(0)
        Me.PadBut2.Name = "PadBut2"
        Me.PadBut2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PadBut2.Size = New System.Drawing.Size(158, 27)
        Me.PadBut2.TabIndex = 89
        Me.PadBut2.TabStop = False
        Me.PadBut2.Text = "x"
        Me.PadBut2.UseVisualStyleBackColor = True
        '
        'PadBut1
        '
        Me.PadBut1.BackColor = System.Drawing.SystemColors.Control
        Me.PadBut1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PadBut1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.PadBut1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PadBut1.Location = New System.Drawing.Point(0, 54)
        Me.PadBut1.Margin = New System.Windows.Forms.Padding(0)
        Me.PadBut1.Name = "PadBut1"
        Me.PadBut1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PadBut1.Size = New System.Drawing.Size(158, 27)
        Me.PadBut1.TabIndex = 88
        Me.PadBut1.TabStop = False
        Me.PadBut1.Text = "x"
        Me.PadBut1.UseVisualStyleBackColor = True
        '
        'PadBut0
        '
        Me.PadBut0.BackColor = System.Drawing.SystemColors.Control
        Me.PadBut0.Cursor = System.Windows.Forms.Cursors.Default
        Me.PadBut0.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.PadBut0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PadBut0.Location = New System.Drawing.Point(0, 27)
        Me.PadBut0.Margin = New System.Windows.Forms.Padding(0)
        Me.PadBut0.Name = "PadBut0"
        Me.PadBut0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PadBut0.Size = New System.Drawing.Size(158, 27)
        Me.PadBut0.TabIndex = 17
        Me.PadBut0.TabStop = False
        Me.PadBut0.Text = "x"
        Me.PadBut0.UseVisualStyleBackColor = True
        '
        'timerWebExecCmd
        '
        Me.timerWebExecCmd.Interval = 1
        '
        'picSearchLess
        '
        Me.picSearchLess.BackColor = System.Drawing.SystemColors.Control
        Me.picSearchLess.Controls.Add(Me.cmdSearchMore)
        Me.picSearchLess.Controls.Add(Me.cboSearch2Field)
        Me.picSearchLess.Controls.Add(Me.cmdAddNewContact2)
        Me.picSearchLess.Controls.Add(Me.txtSearch2)
        Me.picSearchLess.Controls.Add(Me.cmdSearch2)
        Me.picSearchLess.Controls.Add(Me.lblSearchFor)
        Me.picSearchLess.Cursor = System.Windows.Forms.Cursors.Default
        Me.picSearchLess.Dock = System.Windows.Forms.DockStyle.Top
        Me.picSearchLess.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picSearchLess.Location = New System.Drawing.Point(3, 71)
        Me.picSearchLess.Name = "picSearchLess"
        Me.picSearchLess.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picSearchLess.Size = New System.Drawing.Size(811, 41)
        Me.picSearchLess.TabIndex = 59
        '
        'cboSearch2Field
        '
        Me.cboSearch2Field.BackColor = System.Drawing.SystemColors.Control
        Me.cboSearch2Field.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSearch2Field.DropDownHeight = 206
        Me.cboSearch2Field.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearch2Field.DropDownWidth = 155
        Me.cboSearch2Field.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cboSearch2Field.IntegralHeight = False
        Me.cboSearch2Field.Location = New System.Drawing.Point(104, 8)
        Me.cboSearch2Field.Name = "cboSearch2Field"
        Me.cboSearch2Field.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSearch2Field.Size = New System.Drawing.Size(105, 25)
        Me.cboSearch2Field.TabIndex = 64
        '
        'txtSearch2
        '
        Me.txtSearch2.AcceptsReturn = True
        Me.txtSearch2.BackColor = System.Drawing.SystemColors.Window
        Me.txtSearch2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSearch2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSearch2.Location = New System.Drawing.Point(208, 8)
        Me.txtSearch2.MaxLength = 0
        Me.txtSearch2.Name = "txtSearch2"
        Me.txtSearch2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSearch2.Size = New System.Drawing.Size(89, 25)
        Me.txtSearch2.TabIndex = 62
        '
        'lblSearchFor
        '
        Me.lblSearchFor.AutoSize = True
        Me.lblSearchFor.BackColor = System.Drawing.Color.Transparent
        Me.lblSearchFor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSearchFor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSearchFor.Location = New System.Drawing.Point(26, 12)
        Me.lblSearchFor.Name = "lblSearchFor"
        Me.lblSearchFor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSearchFor.Size = New System.Drawing.Size(68, 17)
        Me.lblSearchFor.TabIndex = 61
        Me.lblSearchFor.Text = "Search for"
        '
        'tvCat
        '
        Me.tvCat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tvCat.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvCat.HideSelection = False
        Me.tvCat.Indent = 19
        Me.tvCat.Location = New System.Drawing.Point(713, 121)
        Me.tvCat.Name = "tvCat"
        Me.tvCat.Size = New System.Drawing.Size(105, 73)
        Me.tvCat.Sorted = True
        Me.tvCat.TabIndex = 19
        Me.tvCat.TabStop = False
        Me.tvCat.Visible = False
        '
        'toolstripCrm
        '
        Me.toolstripCrm.CanOverflow = False
        Me.toolstripCrm.ClickThrough = True
        Me.toolstripCrm.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.toolstripCrm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNewContact, Me.tstNewUseContact, Me.sepCrm1, Me.tsbEditContact, Me.tstReviewContact, Me.tstDeleteContact, Me.tsbPrintContact, Me.sepCrm2, Me.tsbPasteTo, Me.tsbSendEmail, Me.tsbMap, Me.tsbMyPB, Me.tsbDial, Me.sepCrm3, Me.tsbWordProcessor, Me.tsbToday, Me.tsbCalendar, Me.sepCrm5, Me.tsbZipCodeLookup, Me.tsbZipDistance, Me.tsbOptions, Me.tsbTouchScreen, Me.tsbSwitchScreen})
        Me.toolstripCrm.Location = New System.Drawing.Point(0, 39)
        Me.toolstripCrm.Name = "toolstripCrm"
        Me.toolstripCrm.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.toolstripCrm.Size = New System.Drawing.Size(817, 29)
        Me.toolstripCrm.TabIndex = 48
        '
        'tsbNewContact
        '
        Me.tsbNewContact.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNewContact.Image = My.Resources.Resources.a1_newcontact
        Me.tsbNewContact.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNewContact.Name = "tsbNewContact"
        Me.tsbNewContact.Size = New System.Drawing.Size(26, 26)
        Me.tsbNewContact.Tag = "New Contact"
        Me.tsbNewContact.Text = "New"
        Me.tsbNewContact.ToolTipText = "Add New Contact"
        '
        'tstNewUseContact
        '
        Me.tstNewUseContact.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tstNewUseContact.Image = My.Resources.Resources.a1_newusecontact
        Me.tstNewUseContact.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstNewUseContact.Name = "tstNewUseContact"
        Me.tstNewUseContact.Size = New System.Drawing.Size(26, 26)
        Me.tstNewUseContact.Tag = "New Copy Contact"
        Me.tstNewUseContact.Text = "New Copy"
        Me.tstNewUseContact.ToolTipText = "Add a New Contact Using the Selected Contact"
        '
        'sepCrm1
        '
        Me.sepCrm1.Name = "sepCrm1"
        Me.sepCrm1.Size = New System.Drawing.Size(6, 29)
        '
        'tsbEditContact
        '
        Me.tsbEditContact.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbEditContact.Image = My.Resources.Resources.a1_editcontact
        Me.tsbEditContact.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEditContact.Name = "tsbEditContact"
        Me.tsbEditContact.Size = New System.Drawing.Size(26, 26)
        Me.tsbEditContact.Tag = "Edit Contact"
        Me.tsbEditContact.Text = "Edit"
        Me.tsbEditContact.ToolTipText = "Edit Contact"
        '
        'tstReviewContact
        '
        Me.tstReviewContact.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tstReviewContact.Image = My.Resources.Resources.a1_review
        Me.tstReviewContact.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstReviewContact.Name = "tstReviewContact"
        Me.tstReviewContact.Size = New System.Drawing.Size(26, 26)
        Me.tstReviewContact.Tag = "Review Contact"
        Me.tstReviewContact.Text = "Review"
        Me.tstReviewContact.ToolTipText = "Review the Contact"
        '
        'tstDeleteContact
        '
        Me.tstDeleteContact.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tstDeleteContact.Image = My.Resources.Resources.a1_deletecontact
        Me.tstDeleteContact.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstDeleteContact.Name = "tstDeleteContact"
        Me.tstDeleteContact.Size = New System.Drawing.Size(26, 26)
        Me.tstDeleteContact.Tag = "Delete Contact"
        Me.tstDeleteContact.Text = "Delete"
        Me.tstDeleteContact.ToolTipText = "Delete the Contact"
        '
        'tsbPrintContact
        '
        Me.tsbPrintContact.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintContact.Image = My.Resources.Resources.a1_print
        Me.tsbPrintContact.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintContact.Name = "tsbPrintContact"
        Me.tsbPrintContact.Size = New System.Drawing.Size(26, 26)
        Me.tsbPrintContact.Tag = "Print Contact"
        Me.tsbPrintContact.Text = "Print"
        Me.tsbPrintContact.ToolTipText = "Print the Contact"
        '
        'sepCrm2
        '
        Me.sepCrm2.Name = "sepCrm2"
        Me.sepCrm2.Size = New System.Drawing.Size(6, 29)
        '
        'tsbPasteTo
        '
        Me.tsbPasteTo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPasteTo.Image = My.Resources.Resources.a1_pasteaddress
        Me.tsbPasteTo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPasteTo.Name = "tsbPasteTo"
        Me.tsbPasteTo.Size = New System.Drawing.Size(26, 26)
        Me.tsbPasteTo.Tag = "Copy Contact to Clipboard"
        Me.tsbPasteTo.Text = "Copy Contact to Clipboard"
        Me.tsbPasteTo.ToolTipText = "Copy the selected contact to the Windows clipboard"
        '
        'tsbSendEmail
        '
        Me.tsbSendEmail.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSendEmail.Image = My.Resources.Resources.a1_sendemail
        Me.tsbSendEmail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSendEmail.Name = "tsbSendEmail"
        Me.tsbSendEmail.Size = New System.Drawing.Size(26, 26)
        Me.tsbSendEmail.Tag = "Send Email with Your Email Client"
        Me.tsbSendEmail.Text = "Email"
        Me.tsbSendEmail.ToolTipText = "Launch your Email Client to Send an Email"
        '
        'tsbMap
        '
        Me.tsbMap.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMap.Image = My.Resources.Resources.a1_map
        Me.tsbMap.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMap.Name = "tsbMap"
        Me.tsbMap.Size = New System.Drawing.Size(26, 26)
        Me.tsbMap.Tag = "Map Contact Street Address"
        Me.tsbMap.Text = "Street Map"
        Me.tsbMap.ToolTipText = "Map the Contact's Street Address"
        '
        'tsbMyPB
        '
        Me.tsbMyPB.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMyPB.Image = My.Resources.Resources.a1_addtomypb
        Me.tsbMyPB.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMyPB.Name = "tsbMyPB"
        Me.tsbMyPB.Size = New System.Drawing.Size(26, 26)
        Me.tsbMyPB.Tag = "Add Contact to My Phone Book"
        Me.tsbMyPB.Text = "Add to My PB"
        Me.tsbMyPB.ToolTipText = "Add the Contact to My Phone Book"
        '
        'tsbDial
        '
        Me.tsbDial.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDial.Image = My.Resources.Resources.a1_dial
        Me.tsbDial.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDial.Name = "tsbDial"
        Me.tsbDial.Size = New System.Drawing.Size(26, 26)
        Me.tsbDial.Tag = "Call the Contact"
        Me.tsbDial.Text = "Dial"
        Me.tsbDial.ToolTipText = "Dial the Contact's Phone Number"
        Me.tsbDial.Visible = False
        '
        'sepCrm3
        '
        Me.sepCrm3.Name = "sepCrm3"
        Me.sepCrm3.Size = New System.Drawing.Size(6, 29)
        '
        'tsbWordProcessor
        '
        Me.tsbWordProcessor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbWordProcessor.Image = My.Resources.Resources.a1_wp
        Me.tsbWordProcessor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbWordProcessor.Name = "tsbWordProcessor"
        Me.tsbWordProcessor.Size = New System.Drawing.Size(26, 26)
        Me.tsbWordProcessor.Tag = "Switch to your Word Processor"
        Me.tsbWordProcessor.Text = "Word Processor"
        Me.tsbWordProcessor.ToolTipText = "Go to your Word Processor"
        '
        'tsbToday
        '
        Me.tsbToday.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbToday.Image = My.Resources.Resources.a1_today
        Me.tsbToday.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbToday.Name = "tsbToday"
        Me.tsbToday.Size = New System.Drawing.Size(26, 26)
        Me.tsbToday.Tag = "OA Calendar - Go to Today"
        Me.tsbToday.Text = "Today"
        Me.tsbToday.ToolTipText = "Go to Today in the Calendar"
        '
        'tsbCalendar
        '
        Me.tsbCalendar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCalendar.Image = My.Resources.Resources.a1_calendar
        Me.tsbCalendar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCalendar.Name = "tsbCalendar"
        Me.tsbCalendar.Size = New System.Drawing.Size(26, 26)
        Me.tsbCalendar.Tag = "OA Calendar"
        Me.tsbCalendar.Text = "Calendar"
        Me.tsbCalendar.ToolTipText = "Go to the Calendar"
        '
        'sepCrm5
        '
        Me.sepCrm5.Name = "sepCrm5"
        Me.sepCrm5.Size = New System.Drawing.Size(6, 29)
        '
        'tsbZipCodeLookup
        '
        Me.tsbZipCodeLookup.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbZipCodeLookup.Image = My.Resources.Resources.a1_zipcode
        Me.tsbZipCodeLookup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbZipCodeLookup.Name = "tsbZipCodeLookup"
        Me.tsbZipCodeLookup.Size = New System.Drawing.Size(26, 26)
        Me.tsbZipCodeLookup.Tag = "ZIP Code Lookup"
        Me.tsbZipCodeLookup.Text = "ZIP Code Lookup"
        '
        'tsbZipDistance
        '
        Me.tsbZipDistance.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbZipDistance.Image = My.Resources.Resources.a1_zipdistance
        Me.tsbZipDistance.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbZipDistance.Name = "tsbZipDistance"
        Me.tsbZipDistance.Size = New System.Drawing.Size(26, 26)
        Me.tsbZipDistance.Tag = "ZIP Code Distance Search"
        Me.tsbZipDistance.Text = "ZIP Code Distance Search"
        '
        'tsbOptions
        '
        Me.tsbOptions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbOptions.Image = My.Resources.Resources.a1_options
        Me.tsbOptions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOptions.Name = "tsbOptions"
        Me.tsbOptions.Size = New System.Drawing.Size(26, 26)
        Me.tsbOptions.Tag = "CRM Options"
        Me.tsbOptions.Text = "CRM Options"
        '
        'tsbTouchScreen
        '
        Me.tsbTouchScreen.Image = My.Resources.Resources.a1_touchscreen
        Me.tsbTouchScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbTouchScreen.Margin = New System.Windows.Forms.Padding(22, 1, 0, 2)
        Me.tsbTouchScreen.Name = "tsbTouchScreen"
        Me.tsbTouchScreen.Size = New System.Drawing.Size(103, 26)
        Me.tsbTouchScreen.Tag = "Touch Screen"
        Me.tsbTouchScreen.Text = "Touch Screen"
        '
        'tsbSwitchScreen
        '
        Me.tsbSwitchScreen.Image = My.Resources.Resources.a1_switchscreen
        Me.tsbSwitchScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSwitchScreen.Margin = New System.Windows.Forms.Padding(22, 1, 0, 2)
        Me.tsbSwitchScreen.Name = "tsbSwitchScreen"
        Me.tsbSwitchScreen.Size = New System.Drawing.Size(106, 26)
        Me.tsbSwitchScreen.Tag = "Switch Screen"
        Me.tsbSwitchScreen.Text = "Switch Screen"
        Me.tsbSwitchScreen.Visible = False
        '
        'timerDisplayCnn
        '
        Me.timerDisplayCnn.Interval = 1
        '
        'timerSetDashboardEntryID
        '
        Me.timerSetDashboardEntryID.Interval = 1
        '
        'timerStartup
        '
        Me.timerStartup.Interval = 1
        '
        'timerStatusBar
        '
        Me.timerStatusBar.Interval = 1
        '
        'StatusBar1
        '
        Me.StatusBar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StatusBar1_Panel1})
        Me.StatusBar1.Location = New System.Drawing.Point(0, 539)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(817, 22)
        Me.StatusBar1.TabIndex = 40
        '
        '_StatusBar1_Panel1
        '
        Me._StatusBar1_Panel1.AutoSize = False
        Me._StatusBar1_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StatusBar1_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StatusBar1_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1_Panel1.Name = "_StatusBar1_Panel1"
        Me._StatusBar1_Panel1.Size = New System.Drawing.Size(802, 22)
        Me._StatusBar1_Panel1.Spring = True
        Me._StatusBar1_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'imlFolderIcons
        '
        Me.imlFolderIcons.ImageStream = CType(resources.GetObject("imlFolderIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
    End Sub

End Class
End Namespace
