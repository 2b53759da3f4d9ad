Namespace QUAVABEX
Partial Class frmAccCalMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents MFStop As ToolStripMenuItem
    Private WithEvents mnuFilePrintSelectedDay As ToolStripMenuItem
    Private WithEvents mPrintDateRange As ToolStripMenuItem
    Private WithEvents mPrintMonths As ToolStripMenuItem
    Private WithEvents mPrintWizSep As ToolStripSeparator
    Private WithEvents MFPWDay As ToolStripMenuItem
    Private WithEvents MFPWWeek As ToolStripMenuItem
    Private WithEvents MFPWMonth As ToolStripMenuItem
    Private WithEvents MFPWiz As ToolStripMenuItem
    Private WithEvents mnuFileSep4 As ToolStripSeparator
    Private WithEvents mnuFilePassword As ToolStripMenuItem
    Private WithEvents mnuFileClearAutoLogin As ToolStripMenuItem
    Private WithEvents mnuFileClearAutoLoginPW As ToolStripMenuItem
    Private WithEvents msep10 As ToolStripSeparator
    Private WithEvents MFExit As ToolStripMenuItem
    Private WithEvents mFile As ToolStripMenuItem
    Private WithEvents mnuNewTask As ToolStripMenuItem
    Private WithEvents mnuNewAppt As ToolStripMenuItem
    Private WithEvents mnuNewAllDay As ToolStripMenuItem
    Private WithEvents mnuEditSep0 As ToolStripSeparator
    Private WithEvents mnuSetDayColor As ToolStripMenuItem
    Private WithEvents mnuNewDayColor As ToolStripMenuItem
    Private WithEvents mnuNewCategory As ToolStripMenuItem
    Private WithEvents mnuEditSep1 As ToolStripSeparator
    Private WithEvents mnuSearchCal As ToolStripMenuItem
    Private WithEvents mnuEdit As ToolStripMenuItem
    Private WithEvents mnuViewSplitAt50 As ToolStripMenuItem
    Private WithEvents mnuViewDay As ToolStripMenuItem
    Private WithEvents mnuViewDayAppts As ToolStripMenuItem
    Private WithEvents mnuViewDayTasks As ToolStripMenuItem
    Private WithEvents mnuViewWeek As ToolStripMenuItem
    Private WithEvents mnuViewMonth As ToolStripMenuItem
    Private WithEvents mnuViewYear As ToolStripMenuItem
    Private WithEvents mnuViewSep1 As ToolStripSeparator
    Friend WithEvents mnuViewRefresh As ToolStripMenuItem
    Private WithEvents mnuViewSep2 As ToolStripSeparator
    Private WithEvents mnuViewToday As ToolStripMenuItem
    Private WithEvents mnuViewTomorrow As ToolStripMenuItem
    Private WithEvents mnuViewSep4 As ToolStripSeparator
    Private WithEvents mnuViewPrevDay As ToolStripMenuItem
    Private WithEvents mnuViewPrevWeek As ToolStripMenuItem
    Private WithEvents mnuViewPrevMonth As ToolStripMenuItem
    Private WithEvents mnuViewPrev As ToolStripMenuItem
    Private WithEvents mnuViewNextDay As ToolStripMenuItem
    Private WithEvents mnuViewNextWeek As ToolStripMenuItem
    Private WithEvents mnuViewNextMonth As ToolStripMenuItem
    Private WithEvents mnuViewNext As ToolStripMenuItem
    Private WithEvents mnuView As ToolStripMenuItem

End Class
End Namespace
