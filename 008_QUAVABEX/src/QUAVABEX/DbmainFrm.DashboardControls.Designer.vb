Namespace QUAVABEX
Partial Class DbmainFrm
    Inherits System.Windows.Forms.Form

    Private WithEvents picSearchMore As Panel
    Private WithEvents timerShutdown As Timer
    Private WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents TabControlDash2 As TabControl
    Friend WithEvents TabPageActions As TabPage
    Friend WithEvents TabPageNotes As TabPage
    Friend WithEvents TabControlDash1 As TabControl
    Friend WithEvents TabPageDataSheet As TabPage
    Friend WithEvents TabPageMailingLists As TabPage
    Friend WithEvents TabPageFolders As TabPage
    Friend WithEvents TabPageCats As TabPage
    Friend WithEvents TabPageMyNotes As TabPage
    Friend WithEvents TabPageFields As TabPage
    Friend WithEvents TabPageLog As TabPage
    Friend WithEvents TabPageBackground As TabPage
    Friend WithEvents TabPageLinks As TabPage
    Friend WithEvents panelDashboard As Panel
    Friend WithEvents btnDashClose As Button
    Friend WithEvents lblDashboardTitleBar As Label
    Friend WithEvents TabPageSearchFolder As TabPage
    Private WithEvents TableLayoutPanel4 As TableLayoutPanel
    Private WithEvents TableLayoutPanel5 As TableLayoutPanel
    Private WithEvents TableLayoutMain As TableLayoutPanel
    Private WithEvents splitDashboardNew As SplitContainer
    Private WithEvents splitFolderNew As SplitContainer
    Friend WithEvents tvFolders As CYVEVEXControls.cyvevexTreeViewSelect
    Friend WithEvents rbWebDashboard2 As rbWebBrowser
    Friend WithEvents rbWebDashboard1 As rbWebBrowser
    Friend WithEvents rbWebDashboard0 As rbWebBrowser
    Private WithEvents lblButtonPadCaption As Label
    Friend WithEvents optSRTab0 As RadioButton
    Friend WithEvents optSRTab1 As RadioButton
    Private WithEvents panelSRTabs As TableLayoutPanel
    Private WithEvents mnuCategories_Undelete As ToolStripMenuItem
    Private WithEvents mnuFile_Labels As ToolStripMenuItem
    Private WithEvents mnuFile_Options As ToolStripMenuItem
    Private WithEvents mnuFile_OptionsSep As ToolStripSeparator
    Private WithEvents mnuSelectEmailClient As ToolStripMenuItem
    Private WithEvents mnuTools_HistorySearches As ToolStripMenuItem
    Private WithEvents mnuTools_HistoryContacts As ToolStripMenuItem
    Private WithEvents mnuMarketing_EmailConsole As ToolStripMenuItem
    Private WithEvents mnuMarketing_SetupWizard As ToolStripMenuItem
    Friend WithEvents TabPageSearchWebsites As TabPage
End Class
End Namespace
