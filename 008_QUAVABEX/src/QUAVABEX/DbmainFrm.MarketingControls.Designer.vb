Namespace QUAVABEX
Partial Class DbmainFrm
    Inherits System.Windows.Forms.Form

    Private WithEvents tsbMMConsole As ToolStripButton
    Private WithEvents tsbMMEditDoc As ToolStripButton
    Private WithEvents tsbMMSendEmail As ToolStripButton
    Private WithEvents sepMarketing2 As ToolStripSeparator
    Private WithEvents mnuMarketing_EditDoc As ToolStripMenuItem
    Private WithEvents mnuMarketing_SendEmail As ToolStripMenuItem
    Private WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Private WithEvents tsbOa1mm As ToolStripButton
    Private WithEvents tsbMMHelp As ToolStripButton
    Private WithEvents mnuMarketing_AlertConsole As ToolStripMenuItem
    Private WithEvents ToolStripMenuItem3 As ToolStripSeparator
    Private WithEvents mnuMarketing_Options As ToolStripMenuItem
    Private WithEvents tsbMarketingOptions As ToolStripButton
    Private WithEvents tsbMMImport As ToolStripButton
    Friend WithEvents timerFunnelText As Timer
    Private WithEvents tsmSameEmailAddress As ToolStripMenuItem
    Private WithEvents tsbZipCodeLookup As ToolStripButton
    Private WithEvents tsbFoldersAreaShow As ToolStripButton
    Private WithEvents tsbFoldersAreaHide As ToolStripButton
    Private WithEvents tsmCustomizeMainScreen As ToolStripMenuItem
    Private WithEvents ToolStripMenuItem4 As ToolStripSeparator
    Private WithEvents tsmContactMarketingFolders As ToolStripMenuItem
    Private WithEvents tsmContactMailingLists As ToolStripMenuItem
    Private WithEvents tsmContactSendMarketingEmail As ToolStripMenuItem
    Private WithEvents mnuFile_LoginRecoverySetup As ToolStripMenuItem
    Private WithEvents mnuTools_FindZipCodes As ToolStripMenuItem
    Private WithEvents mnuTools_AddCounty As ToolStripMenuItem
    Friend WithEvents mnuAccountAdmins As ToolStripMenuItem
    Friend WithEvents tsbSwitchScreen As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents tsbClearSR As ToolStripButton
    Friend WithEvents tsbTextBigger As ToolStripButton
    Friend WithEvents mnuPrefSRTextSize As ToolStripMenuItem
    Friend WithEvents mnuHelp_OAMobile As ToolStripMenuItem
    Friend WithEvents tsbDashOAMobile As ToolStripButton
    Friend WithEvents mnuMyAccount As ToolStripMenuItem
    Friend WithEvents TabPageDocLinks As TabPage
    Friend WithEvents mnuContact_EditLinks As ToolStripMenuItem
    Friend WithEvents mnuContact_EditIntels As ToolStripMenuItem
End Class
End Namespace
