Namespace QUAVABEX
Partial Class frmAccCalMain
    Inherits System.Windows.Forms.Form

    Private WithEvents mnuShowRemindersSep As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuDayCalc As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuToolsSep1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuToolsWP As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuToolsPB As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuToolsCalc As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuToolsSep2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuPreferences As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuHelpOnlineGuide As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents MHSep1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuHelpAutoUpdate As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mHelpSep2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mPopTaskMove As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mPopTaskCopy As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mPopTaskClipboard As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mPopTaskSepDelete As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mPopTaskDelete As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mPopTaskSepDone As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mPopTaskDone As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mPopTaskNotDone As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mPopTaskSepPri As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mPopTaskPriHigh As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mPopTaskPriMed As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mPopTaskPriLow As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mPopTaskSepConvert As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mPopTaskConvertToAppt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mPopTaskConvertToAllDay As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mPopTaskAssign As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mPopTask As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mPopApptMove As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mPopApptCopy As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mPopApptClipboard As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mPopApptSepDelete As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mPopApptDelete As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mPopApptStatusSep As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mPopApptStatusNone As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mPopApptStatusDone As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mPopApptStatusRescheduled As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mPopApptStatusCanceled As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mPopApptStatusConfirmed As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mPopApptStatusUnconfirmed As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mPopApptStatusNoShow As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mPopApptSepConvert As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mPopApptConvertToTask As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mPopApptAssign As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
