Namespace QUAVABEX
Partial Class DbmainFrm
    Inherits System.Windows.Forms.Form

    Private WithEvents mnuPrefSub19 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuPrefSub20 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuHelp_OnlineGuide As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuHelp_Sep1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuHelp_AutoUpdate As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuHelp_Sep2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuHelp_About As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuAddIn_OutlookInstall As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuAddIn_OutlookSep As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuAddIn As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuPopupLists_New As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuPopupLists_Sep1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuPopupLists_Prop As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuPopupLists As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents MainMenu1 As MenuStripEx
    Private WithEvents cmdMessage As System.Windows.Forms.Button
    Private WithEvents timerPopMenu As System.Windows.Forms.Timer
    Friend WithEvents PadBut5 As System.Windows.Forms.Button
    Friend WithEvents PadBut4 As System.Windows.Forms.Button
    Friend WithEvents PadBut3 As System.Windows.Forms.Button
    Friend WithEvents PadBut2 As System.Windows.Forms.Button
    Friend WithEvents PadBut1 As System.Windows.Forms.Button
    Friend WithEvents PadBut0 As System.Windows.Forms.Button
    Friend WithEvents ButtonPadPic As System.Windows.Forms.Panel
    Private WithEvents Toolbar2 As ToolStripEx
    Friend WithEvents TabPic0 As rbShadedTabs
    Private WithEvents picSize As System.Windows.Forms.PictureBox
    Private WithEvents lblSRDescription As System.Windows.Forms.Label
    Private WithEvents timerWebExecCmd As System.Windows.Forms.Timer
    Private WithEvents cmdSearchMore As rbDropArrow
    Friend WithEvents cboSearch2Field As System.Windows.Forms.ComboBox
    Private WithEvents cmdAddNewContact2 As System.Windows.Forms.Button
    Friend WithEvents txtSearch2 As System.Windows.Forms.TextBox
    Private WithEvents cmdSearch2 As System.Windows.Forms.Button
    Private WithEvents lblSearchFor As System.Windows.Forms.Label
    Private WithEvents picSearchLess As System.Windows.Forms.Panel
    Private WithEvents cmdDashboard As rbBar
    Friend WithEvents ctlMoreAdvSearch As rbAdvancedSearch
    Friend WithEvents tvCat As System.Windows.Forms.TreeView
    Private WithEvents toolstripCrm As ToolStripEx
    Friend WithEvents timerDisplayCnn As System.Windows.Forms.Timer
    Private WithEvents timerSetDashboardEntryID As System.Windows.Forms.Timer
End Class
End Namespace
