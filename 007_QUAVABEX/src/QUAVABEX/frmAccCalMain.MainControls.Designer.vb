Namespace QUAVABEX
Partial Class frmAccCalMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Private WithEvents MPopAppt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents MainMenu1 As MenuStripEx
    Friend WithEvents calTrio As QUAVABEX.rbCalendarTrio
    Private WithEvents cmdMultiCals As QUAVABEX.rbButtonThin
    Private WithEvents cboDefault As System.Windows.Forms.ComboBox
    Private WithEvents cmdColumn0 As QUAVABEX.rbButtonThin
    Friend WithEvents timerStartup As System.Windows.Forms.Timer
    Private WithEvents _StatusBar1_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents StatusBar1 As System.Windows.Forms.StatusStrip
    Private WithEvents cmdMessage As System.Windows.Forms.Button
    Private WithEvents rbCalYear1 As QUAVABEX.rbCalYear
    Private WithEvents rbCalMonth1 As QUAVABEX.rbCalMonth
    Friend WithEvents rbWebCat As QUAVABEX.rbWebBrowser
    Friend WithEvents rbWebPrint As QUAVABEX.rbWebBrowser
    Friend WithEvents rbWebColorKey As QUAVABEX.rbWebBrowser
    Private WithEvents rbWebWeek0 As QUAVABEX.rbWebBrowser
    Private WithEvents cboUsers As System.Windows.Forms.ComboBox
    Private WithEvents PrnTimer As System.Windows.Forms.Timer
    Private WithEvents ClkTimer As System.Windows.Forms.Timer
    Private WithEvents Toolbar1 As ToolStripEx
    Private WithEvents toolstripShutoff As ToolStripEx
    Private WithEvents rbWebWeek1 As QUAVABEX.rbWebBrowser
    Private WithEvents rbWebWeek2 As QUAVABEX.rbWebBrowser
    Private WithEvents rbWebWeek3 As QUAVABEX.rbWebBrowser
    Private WithEvents rbWebWeek4 As QUAVABEX.rbWebBrowser
    Private WithEvents rbWebWeek5 As QUAVABEX.rbWebBrowser
    Private WithEvents rbWebWeek6 As QUAVABEX.rbWebBrowser
    Private WithEvents rbWebColumn0 As QUAVABEX.rbWebBrowser
    Private WithEvents rbWebColumn1 As QUAVABEX.rbWebBrowser
    Private WithEvents rbWebColumn2 As QUAVABEX.rbWebBrowser
    Private WithEvents rbWebColumn3 As QUAVABEX.rbWebBrowser
    Private WithEvents cmdColumn1 As QUAVABEX.rbButtonThin
    Private WithEvents cmdColumn2 As QUAVABEX.rbButtonThin
    Private WithEvents cmdColumn3 As QUAVABEX.rbButtonThin
    Private WithEvents lblDefault As System.Windows.Forms.Label
    Private WithEvents lblUsers As System.Windows.Forms.Label
    Private WithEvents SplitDayView As System.Windows.Forms.SplitContainer
#End Region

End Class

End Namespace
