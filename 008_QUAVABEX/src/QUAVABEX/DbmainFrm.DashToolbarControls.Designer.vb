Namespace QUAVABEX
Partial Class DbmainFrm
    Inherits System.Windows.Forms.Form

    Private WithEvents tsmSameLastName As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmSameFirstName As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmSameStreetCity As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmSameStreetCityExact As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmSameCity As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmSameState As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmSameZip As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmSameAreaCode As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmSamePhone As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmSameEmailDomain As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolBarDash As ToolStripEx
    Private WithEvents tsbDashPrint As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbDashFolders As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbDashMailingLists As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbDashCategories As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbDashDataSheet As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbDashAction As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbDashSendEmail As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbDashPasteTo As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabPageSentEmails As System.Windows.Forms.TabPage
    Friend WithEvents TabPageMarketing As System.Windows.Forms.TabPage
    Friend WithEvents TabPageReferrals As System.Windows.Forms.TabPage
    Private WithEvents tsbOptions As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbTouchScreen As System.Windows.Forms.ToolStripButton
    Private WithEvents mnuHelp_OAWebsite As ToolStripMenuItem
    Private WithEvents mnuAddIn_Enable As ToolStripMenuItem
    Private WithEvents mnuFile_Admin_Sep As ToolStripSeparator
    Private WithEvents mnuFile_AdvAdmin As ToolStripMenuItem
    Private WithEvents mnuAddIn_AccMenuInMSWord As ToolStripMenuItem
    Private WithEvents mnuAddIn_AccMenuInWP As ToolStripMenuItem
    Private WithEvents mnuAddIn_AccMenuSep As ToolStripSeparator
    Private WithEvents TimerStartCalendar As Timer
    Private WithEvents mnuMailingListFolders As ToolStripMenuItem
    Friend WithEvents lblSCTest As Label
    Private WithEvents mnuToggleFastSearch As ToolStripMenuItem
    Private WithEvents tsbSendMarketingEmail As ToolStripButton
    Private WithEvents tsbMarketingFolders As ToolStripButton
    Private WithEvents tsmSameFirstLastName As ToolStripMenuItem
    Private WithEvents TableLayoutPanel1 As TableLayoutPanel
    Private WithEvents btnSelectCampaignGroup As Button
    Private WithEvents toolstripMarketing As ToolStripEx
    Private WithEvents toolstripShutoff As ToolStripEx
    Private WithEvents sepMarketing1 As ToolStripSeparator
End Class
End Namespace
