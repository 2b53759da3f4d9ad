Namespace QUAVABEX
Partial Class DbmainFrm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Private WithEvents mnuFile_StopPrint As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile_PrintReview As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile_PrintWiz_Contact As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile_PrintWiz_SR As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile_PrintWiz_SRListing As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile_PrintWiz_SepFolderReport As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuFile_PrintWiz_AllFolders As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile_PrintWiz_Cat As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile_PrintWiz_MergeFields As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile_PrintWiz As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile_Sep1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuFile_ChangePW As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile_ClearAutoLogin As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile_ClearAutoLoginPW As System.Windows.Forms.ToolStripMenuItem

    Private WithEvents mnuFile_LoginSep As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuFile_ContactOwner_ToMe As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile_ContactOwner_ToUnowned As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile_ContactOwner_ToAny As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile_ContactOwner_Sep As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuFile_ContactOwner_SR As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile_ContactOwner As System.Windows.Forms.ToolStripMenuItem

    Private WithEvents mnuFile_ContactOwnerSep As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuFile_FieldsStandard As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile_FieldsCustom As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile_FieldsPanels As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile_FieldsSep As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuFile_Admin_UserSettings As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile_Admin_CustomFields As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile_Admin As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile_AdvAdmin_ResetToEveryone As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile_AdvAdmin_ContactAccess As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile_Admin_SearchByMyPB As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnu_File_Admin_SearchByUser As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnu_File_Admin_SearchByContactAccessLevel As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile_AdminSep As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuFile_Exit As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuContact_Edit As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuContact_Review As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuContact_CopyToClip As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuContact_EditDocLinks As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuContact_NewAction As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
