Namespace QUAVABEX
Partial Class frmAccCalMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MainMenu1 = New QUAVABEX.MenuStripEx()
        Me.mFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MFStop = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePrintSelectedDay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPrintDateRange = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPrintMonths = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPrintWizSep = New System.Windows.Forms.ToolStripSeparator()
        Me.MFPWiz = New System.Windows.Forms.ToolStripMenuItem()
        Me.MFPWDay = New System.Windows.Forms.ToolStripMenuItem()
        Me.MFPWWeek = New System.Windows.Forms.ToolStripMenuItem()
        Me.MFPWMonth = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFile_LoginRecoverySetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileClearAutoLogin = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileClearAutoLoginPW = New System.Windows.Forms.ToolStripMenuItem()
        Me.msep10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMyAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MFExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNewTask = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNewAppt = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNewAllDay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditSep0 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSetDayColor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNewDayColor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNewCategory = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSearchCal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewSplitAt50 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewDay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewDayAppts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewDayTasks = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewWeek = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewMonth = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewYear = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFontSize = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuViewRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuViewToday = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewTomorrow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuViewPrev = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewPrevDay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewPrevWeek = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewPrevMonth = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewNext = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewNextDay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewNextWeek = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewNextMonth = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowReminders = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowRemindersSep = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDayCalc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuToolsWP = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsPB = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsCalc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPreferences = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpOAWebsite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpOAMobile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpOnlineGuide = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAccountAdmins = New System.Windows.Forms.ToolStripMenuItem()
        Me.MHSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelpAutoUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mHelpSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopTask = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopTaskPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopTaskMove = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopTaskCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopTaskClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopTaskSepDelete = New System.Windows.Forms.ToolStripSeparator()
        Me.mPopTaskDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopTaskSepDone = New System.Windows.Forms.ToolStripSeparator()
        Me.mPopTaskDone = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopTaskNotDone = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopTaskSepPri = New System.Windows.Forms.ToolStripSeparator()
        Me.mPopTaskPriHigh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopTaskPriMed = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopTaskPriLow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopTaskSepConvert = New System.Windows.Forms.ToolStripSeparator()
        Me.mPopTaskConvertToAppt = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopTaskConvertToAllDay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopTaskAssign = New System.Windows.Forms.ToolStripMenuItem()
        Me.MPopAppt = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopApptPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopApptMove = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopApptCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopApptClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopApptSepDelete = New System.Windows.Forms.ToolStripSeparator()
        Me.mPopApptDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopApptStatusSep = New System.Windows.Forms.ToolStripSeparator()
        Me.mPopApptStatusNone = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopApptStatusDone = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopApptStatusRescheduled = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopApptStatusCanceled = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopApptStatusConfirmed = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopApptStatusUnconfirmed = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopApptStatusNoShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopApptSepConvert = New System.Windows.Forms.ToolStripSeparator()
        Me.mPopApptConvertToTask = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopApptAssign = New System.Windows.Forms.ToolStripMenuItem()
        Me.cboDefault = New System.Windows.Forms.ComboBox()
        Me.timerStartup = New System.Windows.Forms.Timer(Me.components)
        Me.StatusBar1 = New System.Windows.Forms.StatusStrip()
        Me._StatusBar1_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cboUsers = New System.Windows.Forms.ComboBox()
        Me.PrnTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ClkTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Toolbar1 = New QUAVABEX.ToolStripEx()
        Me.tsbOAMobile = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbNewTask = New System.Windows.Forms.ToolStripButton()
        Me.tsbNewAppt = New System.Windows.Forms.ToolStripButton()
        Me.tsbNewAllDay = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintDay = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbViewDay = New System.Windows.Forms.ToolStripButton()
        Me.tsbViewWeek = New System.Windows.Forms.ToolStripButton()
        Me.tsbViewMonth = New System.Windows.Forms.ToolStripButton()
        Me.tsbViewYear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPhoneBook = New System.Windows.Forms.ToolStripButton()
        Me.tsSepPhoneBook = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCategory = New System.Windows.Forms.ToolStripButton()
        Me.tslCategory = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tsbTouchScreen = New System.Windows.Forms.ToolStripButton()
        Me.tsbSwitchScreen = New System.Windows.Forms.ToolStripButton()
        Me.toolstripShutoff = New QUAVABEX.ToolStripEx()
        Me.tslShutoff = New System.Windows.Forms.ToolStripLabel()
        Me.lblDefault = New System.Windows.Forms.Label()
        Me.lblUsers = New System.Windows.Forms.Label()
        Me.SplitDayView = New System.Windows.Forms.SplitContainer()
        Me.rbWebAppt = New QUAVABEX.rbWebBrowser()
        Me.rbWebTask = New QUAVABEX.rbWebBrowser()
        Me.tblWeekView = New System.Windows.Forms.TableLayoutPanel()
        Me.tblWeekend = New System.Windows.Forms.TableLayoutPanel()
        Me.rbWebWeek5 = New QUAVABEX.rbWebBrowser()
        Me.rbWebWeek6 = New QUAVABEX.rbWebBrowser()
        Me.rbWebWeek4 = New QUAVABEX.rbWebBrowser()
        Me.rbWebWeek3 = New QUAVABEX.rbWebBrowser()
        Me.rbWebWeek1 = New QUAVABEX.rbWebBrowser()
        Me.rbWebWeek0 = New QUAVABEX.rbWebBrowser()
        Me.rbWebWeek2 = New QUAVABEX.rbWebBrowser()
        Me.tblColumnView = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdColumn0 = New QUAVABEX.rbButtonThin()
        Me.cmdColumn1 = New QUAVABEX.rbButtonThin()
        Me.cmdColumn2 = New QUAVABEX.rbButtonThin()
        Me.cmdColumn3 = New QUAVABEX.rbButtonThin()
        Me.rbWebColumn0 = New QUAVABEX.rbWebBrowser()
        Me.rbWebColumn1 = New QUAVABEX.rbWebBrowser()
        Me.rbWebColumn2 = New QUAVABEX.rbWebBrowser()
        Me.rbWebColumn3 = New QUAVABEX.rbWebBrowser()
        Me.tblCalTrio = New System.Windows.Forms.TableLayoutPanel()
        Me.rbWebColorKey = New QUAVABEX.rbWebBrowser()
        Me.calTrio = New QUAVABEX.rbCalendarTrio()
        Me.cmdMultiCals = New QUAVABEX.rbButtonThin()
        Me.tblMain = New System.Windows.Forms.TableLayoutPanel()
        Me.rbCalMonth1 = New QUAVABEX.rbCalMonth()
        Me.rbCalYear1 = New QUAVABEX.rbCalYear()
        Me.picCover = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.timerShutdown = New System.Windows.Forms.Timer(Me.components)
        Me.cmdMessage = New System.Windows.Forms.Button()
        Me.rbWebCat = New QUAVABEX.rbWebBrowser()
        Me.rbWebPrint = New QUAVABEX.rbWebBrowser()
        Me.timerMidnight = New System.Windows.Forms.Timer(Me.components)
        Me.MainMenu1.SuspendLayout()
        Me.StatusBar1.SuspendLayout()
        Me.Toolbar1.SuspendLayout()
        Me.toolstripShutoff.SuspendLayout()
        CType(Me.SplitDayView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitDayView.Panel1.SuspendLayout()
        Me.SplitDayView.Panel2.SuspendLayout()
        Me.SplitDayView.SuspendLayout()
        Me.tblWeekView.SuspendLayout()
        Me.tblWeekend.SuspendLayout()
        Me.tblColumnView.SuspendLayout()
        Me.tblCalTrio.SuspendLayout()
        Me.tblMain.SuspendLayout()
        CType(Me.picCover, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.ClickThrough = True
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mFile, Me.mnuEdit, Me.mnuView, Me.mnuTools, Me.mnuHelp, Me.mPopTask, Me.MPopAppt})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(880, 24)
        Me.MainMenu1.TabIndex = 39
        '
        'mFile
        '
        Me.mFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MFStop, Me.mnuFilePrintSelectedDay, Me.mPrintDateRange, Me.mPrintMonths, Me.mPrintWizSep, Me.MFPWiz, Me.mnuFileSep4, Me.mnuFile_LoginRecoverySetup, Me.mnuFilePassword, Me.mnuFileClearAutoLogin, Me.mnuFileClearAutoLoginPW, Me.msep10, Me.mnuMyAccount, Me.ToolStripMenuItem2, Me.MFExit})
        Me.mFile.Name = "mFile"
        Me.mFile.Size = New System.Drawing.Size(40, 20)
        Me.mFile.Text = "&FILE"
        '
        'MFStop
        '
        Me.MFStop.Name = "MFStop"
        Me.MFStop.Size = New System.Drawing.Size(253, 22)
        Me.MFStop.Text = "Stop Background &Print..."
        Me.MFStop.Visible = False
        '
        'mnuFilePrintSelectedDay
        '
        Me.mnuFilePrintSelectedDay.Image = Global.My.Resources.Resources.t_print
        Me.mnuFilePrintSelectedDay.Name = "mnuFilePrintSelectedDay"
        Me.mnuFilePrintSelectedDay.Size = New System.Drawing.Size(253, 22)
        Me.mnuFilePrintSelectedDay.Text = "Print To&day..."
        '
        'mPrintDateRange
        '
        Me.mPrintDateRange.Name = "mPrintDateRange"
        Me.mPrintDateRange.Size = New System.Drawing.Size(253, 22)
        Me.mPrintDateRange.Text = "Print Date Range..."
        '
        'mPrintMonths
        '
        Me.mPrintMonths.Name = "mPrintMonths"
        Me.mPrintMonths.Size = New System.Drawing.Size(253, 22)
        Me.mPrintMonths.Text = "Print Monthly Calendars..."
        '
        'mPrintWizSep
        '
        Me.mPrintWizSep.Name = "mPrintWizSep"
        Me.mPrintWizSep.Size = New System.Drawing.Size(250, 6)
        '
        'MFPWiz
        '
        Me.MFPWiz.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MFPWDay, Me.MFPWWeek, Me.MFPWMonth})
        Me.MFPWiz.Name = "MFPWiz"
        Me.MFPWiz.Size = New System.Drawing.Size(253, 22)
        Me.MFPWiz.Text = "&Print Wizard"
        '
        'MFPWDay
        '
        Me.MFPWDay.Name = "MFPWDay"
        Me.MFPWDay.Size = New System.Drawing.Size(124, 22)
        Me.MFPWDay.Text = "&Days..."
        '
        'MFPWWeek
        '
        Me.MFPWWeek.Name = "MFPWWeek"
        Me.MFPWWeek.Size = New System.Drawing.Size(124, 22)
        Me.MFPWWeek.Text = "&Weeks..."
        '
        'MFPWMonth
        '
        Me.MFPWMonth.Name = "MFPWMonth"
        Me.MFPWMonth.Size = New System.Drawing.Size(124, 22)
        Me.MFPWMonth.Text = "&Months..."
        '
        'mnuFileSep4
        '
        Me.mnuFileSep4.Name = "mnuFileSep4"
        Me.mnuFileSep4.Size = New System.Drawing.Size(250, 6)
        '
        'mnuFile_LoginRecoverySetup
        '
        Me.mnuFile_LoginRecoverySetup.Name = "mnuFile_LoginRecoverySetup"
        Me.mnuFile_LoginRecoverySetup.Size = New System.Drawing.Size(253, 22)
        Me.mnuFile_LoginRecoverySetup.Text = "Setup Login Recovery..."
        '
        'mnuFilePassword
        '
        Me.mnuFilePassword.Name = "mnuFilePassword"
        Me.mnuFilePassword.Size = New System.Drawing.Size(253, 22)
        Me.mnuFilePassword.Text = "Change Your Password..."
        '
        'mnuFileClearAutoLogin
        '
        Me.mnuFileClearAutoLogin.Name = "mnuFileClearAutoLogin"
        Me.mnuFileClearAutoLogin.Size = New System.Drawing.Size(253, 22)
        Me.mnuFileClearAutoLogin.Text = "Clear All Auto Login Settings..."
        '
        'mnuFileClearAutoLoginPW
        '
        Me.mnuFileClearAutoLoginPW.Name = "mnuFileClearAutoLoginPW"
        Me.mnuFileClearAutoLoginPW.Size = New System.Drawing.Size(253, 22)
        Me.mnuFileClearAutoLoginPW.Text = "Clear Password Auto Login Only..."
        '
        'msep10
        '
        Me.msep10.Name = "msep10"
        Me.msep10.Size = New System.Drawing.Size(250, 6)
        '
        'mnuMyAccount
        '
        Me.mnuMyAccount.Image = Global.My.Resources.Resources.oamobile
        Me.mnuMyAccount.Name = "mnuMyAccount"
        Me.mnuMyAccount.Size = New System.Drawing.Size(253, 22)
        Me.mnuMyAccount.Text = "My Account"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(250, 6)
        '
        'MFExit
        '
        Me.MFExit.Name = "MFExit"
        Me.MFExit.Size = New System.Drawing.Size(253, 22)
        Me.MFExit.Text = "E&xit"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewTask, Me.mnuNewAppt, Me.mnuNewAllDay, Me.mnuEditSep0, Me.mnuSetDayColor, Me.mnuNewDayColor, Me.mnuNewCategory, Me.mnuEditSep1, Me.mnuSearchCal})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(42, 20)
        Me.mnuEdit.Text = "&EDIT"
        '
        'mnuNewTask
        '
        Me.mnuNewTask.Image = Global.My.Resources.Resources.t_newtask
        Me.mnuNewTask.Name = "mnuNewTask"
        Me.mnuNewTask.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.mnuNewTask.Size = New System.Drawing.Size(259, 22)
        Me.mnuNewTask.Text = "New &Task..."
        '
        'mnuNewAppt
        '
        Me.mnuNewAppt.Image = Global.My.Resources.Resources.t_newappt
        Me.mnuNewAppt.Name = "mnuNewAppt"
        Me.mnuNewAppt.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
        Me.mnuNewAppt.Size = New System.Drawing.Size(259, 22)
        Me.mnuNewAppt.Text = "New &Appointment..."
        '
        'mnuNewAllDay
        '
        Me.mnuNewAllDay.Image = Global.My.Resources.Resources.t_newallday
        Me.mnuNewAllDay.Name = "mnuNewAllDay"
        Me.mnuNewAllDay.Size = New System.Drawing.Size(259, 22)
        Me.mnuNewAllDay.Text = "New All &Day Event..."
        '
        'mnuEditSep0
        '
        Me.mnuEditSep0.Name = "mnuEditSep0"
        Me.mnuEditSep0.Size = New System.Drawing.Size(256, 6)
        '
        'mnuSetDayColor
        '
        Me.mnuSetDayColor.Name = "mnuSetDayColor"
        Me.mnuSetDayColor.Size = New System.Drawing.Size(259, 22)
        Me.mnuSetDayColor.Text = "Set &Color for Day..."
        '
        'mnuNewDayColor
        '
        Me.mnuNewDayColor.Name = "mnuNewDayColor"
        Me.mnuNewDayColor.Size = New System.Drawing.Size(259, 22)
        Me.mnuNewDayColor.Text = "New Day Color..."
        '
        'mnuNewCategory
        '
        Me.mnuNewCategory.Name = "mnuNewCategory"
        Me.mnuNewCategory.Size = New System.Drawing.Size(259, 22)
        Me.mnuNewCategory.Text = "New Category..."
        '
        'mnuEditSep1
        '
        Me.mnuEditSep1.Name = "mnuEditSep1"
        Me.mnuEditSep1.Size = New System.Drawing.Size(256, 6)
        '
        'mnuSearchCal
        '
        Me.mnuSearchCal.Name = "mnuSearchCal"
        Me.mnuSearchCal.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.mnuSearchCal.Size = New System.Drawing.Size(259, 22)
        Me.mnuSearchCal.Text = "&Search for Calendar Items..."
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewSplitAt50, Me.mnuViewDay, Me.mnuViewDayAppts, Me.mnuViewDayTasks, Me.mnuViewWeek, Me.mnuViewMonth, Me.mnuViewYear, Me.mnuViewSep1, Me.mnuFontSize, Me.ToolStripMenuItem1, Me.mnuViewRefresh, Me.mnuViewSep2, Me.mnuViewToday, Me.mnuViewTomorrow, Me.mnuViewSep4, Me.mnuViewPrev, Me.mnuViewNext})
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Size = New System.Drawing.Size(46, 20)
        Me.mnuView.Text = "&VIEW"
        '
        'mnuViewSplitAt50
        '
        Me.mnuViewSplitAt50.Name = "mnuViewSplitAt50"
        Me.mnuViewSplitAt50.Size = New System.Drawing.Size(262, 22)
        Me.mnuViewSplitAt50.Text = "&Split Day View at 50%"
        '
        'mnuViewDay
        '
        Me.mnuViewDay.Image = Global.My.Resources.Resources.t_viewday
        Me.mnuViewDay.Name = "mnuViewDay"
        Me.mnuViewDay.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.mnuViewDay.Size = New System.Drawing.Size(262, 22)
        Me.mnuViewDay.Text = "&Day View"
        '
        'mnuViewDayAppts
        '
        Me.mnuViewDayAppts.Name = "mnuViewDayAppts"
        Me.mnuViewDayAppts.Size = New System.Drawing.Size(262, 22)
        Me.mnuViewDayAppts.Text = "Day View - Appointments Only"
        '
        'mnuViewDayTasks
        '
        Me.mnuViewDayTasks.Name = "mnuViewDayTasks"
        Me.mnuViewDayTasks.Size = New System.Drawing.Size(262, 22)
        Me.mnuViewDayTasks.Text = "Day View - Tasks Only"
        '
        'mnuViewWeek
        '
        Me.mnuViewWeek.Image = Global.My.Resources.Resources.t_viewweek
        Me.mnuViewWeek.Name = "mnuViewWeek"
        Me.mnuViewWeek.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnuViewWeek.Size = New System.Drawing.Size(262, 22)
        Me.mnuViewWeek.Text = "&Week View"
        '
        'mnuViewMonth
        '
        Me.mnuViewMonth.Image = Global.My.Resources.Resources.t_viewmonth
        Me.mnuViewMonth.Name = "mnuViewMonth"
        Me.mnuViewMonth.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.mnuViewMonth.Size = New System.Drawing.Size(262, 22)
        Me.mnuViewMonth.Text = "Mo&nth View"
        '
        'mnuViewYear
        '
        Me.mnuViewYear.Image = Global.My.Resources.Resources.t_viewyear
        Me.mnuViewYear.Name = "mnuViewYear"
        Me.mnuViewYear.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F3), System.Windows.Forms.Keys)
        Me.mnuViewYear.Size = New System.Drawing.Size(262, 22)
        Me.mnuViewYear.Text = "Yea&r View"
        '
        'mnuViewSep1
        '
        Me.mnuViewSep1.Name = "mnuViewSep1"
        Me.mnuViewSep1.Size = New System.Drawing.Size(259, 6)
        '
        'mnuFontSize
        '
        Me.mnuFontSize.Name = "mnuFontSize"
        Me.mnuFontSize.Size = New System.Drawing.Size(262, 22)
        Me.mnuFontSize.Text = "Toggle Font Size for Day/Week View"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(259, 6)
        '
        'mnuViewRefresh
        '
        Me.mnuViewRefresh.Name = "mnuViewRefresh"
        Me.mnuViewRefresh.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.mnuViewRefresh.Size = New System.Drawing.Size(262, 22)
        Me.mnuViewRefresh.Text = "Refresh Current &View"
        '
        'mnuViewSep2
        '
        Me.mnuViewSep2.Name = "mnuViewSep2"
        Me.mnuViewSep2.Size = New System.Drawing.Size(259, 6)
        '
        'mnuViewToday
        '
        Me.mnuViewToday.Name = "mnuViewToday"
        Me.mnuViewToday.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.mnuViewToday.Size = New System.Drawing.Size(262, 22)
        Me.mnuViewToday.Text = "&Today (in Day View)"
        '
        'mnuViewTomorrow
        '
        Me.mnuViewTomorrow.Name = "mnuViewTomorrow"
        Me.mnuViewTomorrow.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.mnuViewTomorrow.Size = New System.Drawing.Size(262, 22)
        Me.mnuViewTomorrow.Text = "T&omorrow (in Day View)"
        '
        'mnuViewSep4
        '
        Me.mnuViewSep4.Name = "mnuViewSep4"
        Me.mnuViewSep4.Size = New System.Drawing.Size(259, 6)
        '
        'mnuViewPrev
        '
        Me.mnuViewPrev.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewPrevDay, Me.mnuViewPrevWeek, Me.mnuViewPrevMonth})
        Me.mnuViewPrev.Name = "mnuViewPrev"
        Me.mnuViewPrev.Size = New System.Drawing.Size(262, 22)
        Me.mnuViewPrev.Text = "&Previous"
        '
        'mnuViewPrevDay
        '
        Me.mnuViewPrevDay.Name = "mnuViewPrevDay"
        Me.mnuViewPrevDay.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.mnuViewPrevDay.Size = New System.Drawing.Size(161, 22)
        Me.mnuViewPrevDay.Text = "&Day"
        '
        'mnuViewPrevWeek
        '
        Me.mnuViewPrevWeek.Name = "mnuViewPrevWeek"
        Me.mnuViewPrevWeek.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F7), System.Windows.Forms.Keys)
        Me.mnuViewPrevWeek.Size = New System.Drawing.Size(161, 22)
        Me.mnuViewPrevWeek.Text = "&Week"
        '
        'mnuViewPrevMonth
        '
        Me.mnuViewPrevMonth.Name = "mnuViewPrevMonth"
        Me.mnuViewPrevMonth.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.mnuViewPrevMonth.Size = New System.Drawing.Size(161, 22)
        Me.mnuViewPrevMonth.Text = "&Month"
        '
        'mnuViewNext
        '
        Me.mnuViewNext.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewNextDay, Me.mnuViewNextWeek, Me.mnuViewNextMonth})
        Me.mnuViewNext.Name = "mnuViewNext"
        Me.mnuViewNext.Size = New System.Drawing.Size(262, 22)
        Me.mnuViewNext.Text = "&Next"
        '
        'mnuViewNextDay
        '
        Me.mnuViewNextDay.Name = "mnuViewNextDay"
        Me.mnuViewNextDay.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.mnuViewNextDay.Size = New System.Drawing.Size(129, 22)
        Me.mnuViewNextDay.Text = "&Day"
        '
        'mnuViewNextWeek
        '
        Me.mnuViewNextWeek.Name = "mnuViewNextWeek"
        Me.mnuViewNextWeek.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.mnuViewNextWeek.Size = New System.Drawing.Size(129, 22)
        Me.mnuViewNextWeek.Text = "&Week"
        '
        'mnuViewNextMonth
        '
        Me.mnuViewNextMonth.Name = "mnuViewNextMonth"
        Me.mnuViewNextMonth.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.mnuViewNextMonth.Size = New System.Drawing.Size(129, 22)
        Me.mnuViewNextMonth.Text = "&Month"
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuShowReminders, Me.mnuShowRemindersSep, Me.mnuDayCalc, Me.mnuToolsSep1, Me.mnuToolsWP, Me.mnuToolsPB, Me.mnuToolsCalc, Me.mnuToolsSep2, Me.mnuPreferences})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Size = New System.Drawing.Size(54, 20)
        Me.mnuTools.Text = "T&OOLS"
        '
        'mnuShowReminders
        '
        Me.mnuShowReminders.Name = "mnuShowReminders"
        Me.mnuShowReminders.Size = New System.Drawing.Size(202, 22)
        Me.mnuShowReminders.Text = "Show Reminders..."
        '
        'mnuShowRemindersSep
        '
        Me.mnuShowRemindersSep.Name = "mnuShowRemindersSep"
        Me.mnuShowRemindersSep.Size = New System.Drawing.Size(199, 6)
        '
        'mnuDayCalc
        '
        Me.mnuDayCalc.Name = "mnuDayCalc"
        Me.mnuDayCalc.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.mnuDayCalc.Size = New System.Drawing.Size(202, 22)
        Me.mnuDayCalc.Text = "Day Calculator..."
        '
        'mnuToolsSep1
        '
        Me.mnuToolsSep1.Name = "mnuToolsSep1"
        Me.mnuToolsSep1.Size = New System.Drawing.Size(199, 6)
        '
        'mnuToolsWP
        '
        Me.mnuToolsWP.Name = "mnuToolsWP"
        Me.mnuToolsWP.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.mnuToolsWP.Size = New System.Drawing.Size(202, 22)
        Me.mnuToolsWP.Text = "&Word Processor"
        Me.mnuToolsWP.Visible = False
        '
        'mnuToolsPB
        '
        Me.mnuToolsPB.Image = Global.My.Resources.Resources.t_pb
        Me.mnuToolsPB.Name = "mnuToolsPB"
        Me.mnuToolsPB.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.mnuToolsPB.Size = New System.Drawing.Size(202, 22)
        Me.mnuToolsPB.Text = "Phone &Book"
        '
        'mnuToolsCalc
        '
        Me.mnuToolsCalc.Name = "mnuToolsCalc"
        Me.mnuToolsCalc.Size = New System.Drawing.Size(202, 22)
        Me.mnuToolsCalc.Text = "C&alculator"
        '
        'mnuToolsSep2
        '
        Me.mnuToolsSep2.Name = "mnuToolsSep2"
        Me.mnuToolsSep2.Size = New System.Drawing.Size(199, 6)
        '
        'mnuPreferences
        '
        Me.mnuPreferences.Name = "mnuPreferences"
        Me.mnuPreferences.Size = New System.Drawing.Size(202, 22)
        Me.mnuPreferences.Text = "&Preferences..."
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpOAWebsite, Me.mnuHelpOAMobile, Me.mnuHelpOnlineGuide, Me.mnuAccountAdmins, Me.MHSep1, Me.mnuHelpAutoUpdate, Me.mHelpSep2, Me.mnuHelpAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(47, 20)
        Me.mnuHelp.Text = "&HELP"
        '
        'mnuHelpOAWebsite
        '
        Me.mnuHelpOAWebsite.Name = "mnuHelpOAWebsite"
        Me.mnuHelpOAWebsite.Size = New System.Drawing.Size(256, 22)
        Me.mnuHelpOAWebsite.Text = "&Office Accelerator Website"
        '
        'mnuHelpOAMobile
        '
        Me.mnuHelpOAMobile.Image = Global.My.Resources.Resources.oamobile
        Me.mnuHelpOAMobile.Name = "mnuHelpOAMobile"
        Me.mnuHelpOAMobile.Size = New System.Drawing.Size(256, 22)
        Me.mnuHelpOAMobile.Text = "Launch OA &Mobile"
        '
        'mnuHelpOnlineGuide
        '
        Me.mnuHelpOnlineGuide.Name = "mnuHelpOnlineGuide"
        Me.mnuHelpOnlineGuide.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnuHelpOnlineGuide.Size = New System.Drawing.Size(256, 22)
        Me.mnuHelpOnlineGuide.Text = "&Online User Guide and Support"
        '
        'mnuAccountAdmins
        '
        Me.mnuAccountAdmins.Image = Global.My.Resources.Resources.oamobile
        Me.mnuAccountAdmins.Name = "mnuAccountAdmins"
        Me.mnuAccountAdmins.Size = New System.Drawing.Size(256, 22)
        Me.mnuAccountAdmins.Text = "Your Account Administrators..."
        '
        'MHSep1
        '
        Me.MHSep1.Name = "MHSep1"
        Me.MHSep1.Size = New System.Drawing.Size(253, 6)
        '
        'mnuHelpAutoUpdate
        '
        Me.mnuHelpAutoUpdate.Name = "mnuHelpAutoUpdate"
        Me.mnuHelpAutoUpdate.Size = New System.Drawing.Size(256, 22)
        Me.mnuHelpAutoUpdate.Text = "Check for Updates..."
        '
        'mHelpSep2
        '
        Me.mHelpSep2.Name = "mHelpSep2"
        Me.mHelpSep2.Size = New System.Drawing.Size(253, 6)
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(256, 22)
        Me.mnuHelpAbout.Text = "&About..."
        '
        'mPopTask
        '
        Me.mPopTask.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mPopTaskPrint, Me.mPopTaskMove, Me.mPopTaskCopy, Me.mPopTaskClipboard, Me.mPopTaskSepDelete, Me.mPopTaskDelete, Me.mPopTaskSepDone, Me.mPopTaskDone, Me.mPopTaskNotDone, Me.mPopTaskSepPri, Me.mPopTaskPriHigh, Me.mPopTaskPriMed, Me.mPopTaskPriLow, Me.mPopTaskSepConvert, Me.mPopTaskConvertToAppt, Me.mPopTaskConvertToAllDay, Me.mPopTaskAssign})
        Me.mPopTask.Name = "mPopTask"
        Me.mPopTask.Size = New System.Drawing.Size(76, 20)
        Me.mPopTask.Text = "PopupTask"
        Me.mPopTask.Visible = False
        '
        'mPopTaskPrint
        '
        Me.mPopTaskPrint.Name = "mPopTaskPrint"
        Me.mPopTaskPrint.Size = New System.Drawing.Size(259, 22)
        Me.mPopTaskPrint.Text = "Print Item..."
        '
        'mPopTaskMove
        '
        Me.mPopTaskMove.Name = "mPopTaskMove"
        Me.mPopTaskMove.Size = New System.Drawing.Size(259, 22)
        Me.mPopTaskMove.Text = "Move to Another Day..."
        '
        'mPopTaskCopy
        '
        Me.mPopTaskCopy.Name = "mPopTaskCopy"
        Me.mPopTaskCopy.Size = New System.Drawing.Size(259, 22)
        Me.mPopTaskCopy.Text = "Copy to Another Day..."
        '
        'mPopTaskClipboard
        '
        Me.mPopTaskClipboard.Name = "mPopTaskClipboard"
        Me.mPopTaskClipboard.Size = New System.Drawing.Size(259, 22)
        Me.mPopTaskClipboard.Text = "Copy to Clipboard"
        '
        'mPopTaskSepDelete
        '
        Me.mPopTaskSepDelete.Name = "mPopTaskSepDelete"
        Me.mPopTaskSepDelete.Size = New System.Drawing.Size(256, 6)
        '
        'mPopTaskDelete
        '
        Me.mPopTaskDelete.Name = "mPopTaskDelete"
        Me.mPopTaskDelete.Size = New System.Drawing.Size(259, 22)
        Me.mPopTaskDelete.Text = "Delete Item..."
        '
        'mPopTaskSepDone
        '
        Me.mPopTaskSepDone.Name = "mPopTaskSepDone"
        Me.mPopTaskSepDone.Size = New System.Drawing.Size(256, 6)
        '
        'mPopTaskDone
        '
        Me.mPopTaskDone.Name = "mPopTaskDone"
        Me.mPopTaskDone.Size = New System.Drawing.Size(259, 22)
        Me.mPopTaskDone.Text = "Mark as Completed Today (done)"
        '
        'mPopTaskNotDone
        '
        Me.mPopTaskNotDone.Name = "mPopTaskNotDone"
        Me.mPopTaskNotDone.Size = New System.Drawing.Size(259, 22)
        Me.mPopTaskNotDone.Text = "Mark as Not Completed (not done)"
        '
        'mPopTaskSepPri
        '
        Me.mPopTaskSepPri.Name = "mPopTaskSepPri"
        Me.mPopTaskSepPri.Size = New System.Drawing.Size(256, 6)
        '
        'mPopTaskPriHigh
        '
        Me.mPopTaskPriHigh.Name = "mPopTaskPriHigh"
        Me.mPopTaskPriHigh.Size = New System.Drawing.Size(259, 22)
        Me.mPopTaskPriHigh.Text = "Set to High Priority (A)"
        '
        'mPopTaskPriMed
        '
        Me.mPopTaskPriMed.Name = "mPopTaskPriMed"
        Me.mPopTaskPriMed.Size = New System.Drawing.Size(259, 22)
        Me.mPopTaskPriMed.Text = "Set to Medium Priority (B)"
        '
        'mPopTaskPriLow
        '
        Me.mPopTaskPriLow.Name = "mPopTaskPriLow"
        Me.mPopTaskPriLow.Size = New System.Drawing.Size(259, 22)
        Me.mPopTaskPriLow.Text = "Set to Low Priority (C)"
        '
        'mPopTaskSepConvert
        '
        Me.mPopTaskSepConvert.Name = "mPopTaskSepConvert"
        Me.mPopTaskSepConvert.Size = New System.Drawing.Size(256, 6)
        '
        'mPopTaskConvertToAppt
        '
        Me.mPopTaskConvertToAppt.Name = "mPopTaskConvertToAppt"
        Me.mPopTaskConvertToAppt.Size = New System.Drawing.Size(259, 22)
        Me.mPopTaskConvertToAppt.Text = "Convert to Appointment..."
        '
        'mPopTaskConvertToAllDay
        '
        Me.mPopTaskConvertToAllDay.Name = "mPopTaskConvertToAllDay"
        Me.mPopTaskConvertToAllDay.Size = New System.Drawing.Size(259, 22)
        Me.mPopTaskConvertToAllDay.Text = "Convert to All Day Event..."
        '
        'mPopTaskAssign
        '
        Me.mPopTaskAssign.Name = "mPopTaskAssign"
        Me.mPopTaskAssign.Size = New System.Drawing.Size(259, 22)
        Me.mPopTaskAssign.Text = "Assign Item To Another User..."
        '
        'MPopAppt
        '
        Me.MPopAppt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mPopApptPrint, Me.mPopApptMove, Me.mPopApptCopy, Me.mPopApptClipboard, Me.mPopApptSepDelete, Me.mPopApptDelete, Me.mPopApptStatusSep, Me.mPopApptStatusNone, Me.mPopApptStatusDone, Me.mPopApptStatusRescheduled, Me.mPopApptStatusCanceled, Me.mPopApptStatusConfirmed, Me.mPopApptStatusUnconfirmed, Me.mPopApptStatusNoShow, Me.mPopApptSepConvert, Me.mPopApptConvertToTask, Me.mPopApptAssign})
        Me.MPopAppt.Name = "MPopAppt"
        Me.MPopAppt.Size = New System.Drawing.Size(80, 20)
        Me.MPopAppt.Text = "PopupAppt"
        Me.MPopAppt.Visible = False
        '
        'mPopApptPrint
        '
        Me.mPopApptPrint.Name = "mPopApptPrint"
        Me.mPopApptPrint.Size = New System.Drawing.Size(232, 22)
        Me.mPopApptPrint.Text = "Print Item..."
        '
        'mPopApptMove
        '
        Me.mPopApptMove.Name = "mPopApptMove"
        Me.mPopApptMove.Size = New System.Drawing.Size(232, 22)
        Me.mPopApptMove.Text = "Move to Another Day..."
        '
        'mPopApptCopy
        '
        Me.mPopApptCopy.Name = "mPopApptCopy"
        Me.mPopApptCopy.Size = New System.Drawing.Size(232, 22)
        Me.mPopApptCopy.Text = "Copy to Another Day..."
        '
        'mPopApptClipboard
        '
        Me.mPopApptClipboard.Name = "mPopApptClipboard"
        Me.mPopApptClipboard.Size = New System.Drawing.Size(232, 22)
        Me.mPopApptClipboard.Text = "Copy to Clipboard"
        '
        'mPopApptSepDelete
        '
        Me.mPopApptSepDelete.Name = "mPopApptSepDelete"
        Me.mPopApptSepDelete.Size = New System.Drawing.Size(229, 6)
        '
        'mPopApptDelete
        '
        Me.mPopApptDelete.Name = "mPopApptDelete"
        Me.mPopApptDelete.Size = New System.Drawing.Size(232, 22)
        Me.mPopApptDelete.Text = "Delete Item..."
        '
        'mPopApptStatusSep
        '
        Me.mPopApptStatusSep.Name = "mPopApptStatusSep"
        Me.mPopApptStatusSep.Size = New System.Drawing.Size(229, 6)
        '
        'mPopApptStatusNone
        '
        Me.mPopApptStatusNone.Name = "mPopApptStatusNone"
        Me.mPopApptStatusNone.Size = New System.Drawing.Size(232, 22)
        Me.mPopApptStatusNone.Text = "Set Status to None"
        '
        'mPopApptStatusDone
        '
        Me.mPopApptStatusDone.Name = "mPopApptStatusDone"
        Me.mPopApptStatusDone.Size = New System.Drawing.Size(232, 22)
        Me.mPopApptStatusDone.Text = "Set Status to Done"
        '
        'mPopApptStatusRescheduled
        '
        Me.mPopApptStatusRescheduled.Name = "mPopApptStatusRescheduled"
        Me.mPopApptStatusRescheduled.Size = New System.Drawing.Size(232, 22)
        Me.mPopApptStatusRescheduled.Text = "Set Status to Rescheduled"
        '
        'mPopApptStatusCanceled
        '
        Me.mPopApptStatusCanceled.Name = "mPopApptStatusCanceled"
        Me.mPopApptStatusCanceled.Size = New System.Drawing.Size(232, 22)
        Me.mPopApptStatusCanceled.Text = "Set Status to Canceled"
        '
        'mPopApptStatusConfirmed
        '
        Me.mPopApptStatusConfirmed.Name = "mPopApptStatusConfirmed"
        Me.mPopApptStatusConfirmed.Size = New System.Drawing.Size(232, 22)
        Me.mPopApptStatusConfirmed.Text = "Set Status to Confirmed"
        '
        'mPopApptStatusUnconfirmed
        '
        Me.mPopApptStatusUnconfirmed.Name = "mPopApptStatusUnconfirmed"
        Me.mPopApptStatusUnconfirmed.Size = New System.Drawing.Size(232, 22)
        Me.mPopApptStatusUnconfirmed.Text = "Set Status to Unconfirmed"
        '
        'mPopApptStatusNoShow
        '
        Me.mPopApptStatusNoShow.Name = "mPopApptStatusNoShow"
        Me.mPopApptStatusNoShow.Size = New System.Drawing.Size(232, 22)
        Me.mPopApptStatusNoShow.Text = "Set Status to No Show"
        '
        'mPopApptSepConvert
        '
        Me.mPopApptSepConvert.Name = "mPopApptSepConvert"
        Me.mPopApptSepConvert.Size = New System.Drawing.Size(229, 6)
        '
        'mPopApptConvertToTask
        '
        Me.mPopApptConvertToTask.Name = "mPopApptConvertToTask"
        Me.mPopApptConvertToTask.Size = New System.Drawing.Size(232, 22)
        Me.mPopApptConvertToTask.Text = "Convert to Task..."
        '
        'mPopApptAssign
        '
        Me.mPopApptAssign.Name = "mPopApptAssign"
        Me.mPopApptAssign.Size = New System.Drawing.Size(232, 22)
        Me.mPopApptAssign.Text = "Assign Item To Another User..."
        '
        'cboDefault
        '
        Me.cboDefault.BackColor = System.Drawing.SystemColors.Window
        Me.cboDefault.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDefault.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboDefault.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDefault.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDefault.Location = New System.Drawing.Point(3, 20)
        Me.cboDefault.Name = "cboDefault"
        Me.cboDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDefault.Size = New System.Drawing.Size(153, 25)
        Me.cboDefault.TabIndex = 31
        Me.cboDefault.Visible = False
        '
        'timerStartup
        '
        Me.timerStartup.Interval = 1
        '
        'StatusBar1
        '
        Me.StatusBar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StatusBar1_Panel1})
        Me.StatusBar1.Location = New System.Drawing.Point(0, 858)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(880, 22)
        Me.StatusBar1.TabIndex = 21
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
        Me._StatusBar1_Panel1.Size = New System.Drawing.Size(865, 22)
        Me._StatusBar1_Panel1.Spring = True
        Me._StatusBar1_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboUsers
        '
        Me.cboUsers.BackColor = System.Drawing.SystemColors.Window
        Me.cboUsers.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUsers.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboUsers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUsers.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUsers.Location = New System.Drawing.Point(3, 68)
        Me.cboUsers.Name = "cboUsers"
        Me.cboUsers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUsers.Size = New System.Drawing.Size(153, 25)
        Me.cboUsers.TabIndex = 3
        Me.cboUsers.TabStop = False
        Me.cboUsers.Visible = False
        '
        'ClkTimer
        '
        Me.ClkTimer.Interval = 1000
        '
        'Toolbar1
        '
        Me.Toolbar1.CanOverflow = False
        Me.Toolbar1.ClickThrough = True
        Me.Toolbar1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Toolbar1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.Toolbar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOAMobile, Me.ToolStripSeparator3, Me.tsbNewTask, Me.tsbNewAppt, Me.tsbNewAllDay, Me.ToolStripSeparator1, Me.tsbPrintDay, Me.ToolStripSeparator2, Me.tsbViewDay, Me.tsbViewWeek, Me.tsbViewMonth, Me.tsbViewYear, Me.ToolStripSeparator4, Me.tsbPhoneBook, Me.tsSepPhoneBook, Me.tsbCategory, Me.tslCategory, Me.ToolStripLabel1, Me.tsbTouchScreen, Me.tsbSwitchScreen})
        Me.Toolbar1.Location = New System.Drawing.Point(0, 24)
        Me.Toolbar1.Name = "Toolbar1"
        Me.Toolbar1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.Toolbar1.Size = New System.Drawing.Size(880, 29)
        Me.Toolbar1.TabIndex = 1
        '
        'tsbOAMobile
        '
        Me.tsbOAMobile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbOAMobile.Image = Global.My.Resources.Resources.oamobile
        Me.tsbOAMobile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOAMobile.Name = "tsbOAMobile"
        Me.tsbOAMobile.Size = New System.Drawing.Size(26, 26)
        Me.tsbOAMobile.ToolTipText = "Launch OA Mobile"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 29)
        '
        'tsbNewTask
        '
        Me.tsbNewTask.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNewTask.Image = Global.My.Resources.Resources.t_newtask
        Me.tsbNewTask.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNewTask.Name = "tsbNewTask"
        Me.tsbNewTask.Size = New System.Drawing.Size(26, 26)
        Me.tsbNewTask.Text = "Add a New Task (F9)"
        '
        'tsbNewAppt
        '
        Me.tsbNewAppt.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNewAppt.Image = Global.My.Resources.Resources.t_newappt
        Me.tsbNewAppt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNewAppt.Name = "tsbNewAppt"
        Me.tsbNewAppt.Size = New System.Drawing.Size(26, 26)
        Me.tsbNewAppt.Text = "Add a New Appointment (Shift+F9)"
        '
        'tsbNewAllDay
        '
        Me.tsbNewAllDay.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNewAllDay.Image = Global.My.Resources.Resources.t_newallday
        Me.tsbNewAllDay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNewAllDay.Name = "tsbNewAllDay"
        Me.tsbNewAllDay.Size = New System.Drawing.Size(26, 26)
        Me.tsbNewAllDay.Text = "Add a New All Day Event"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 29)
        '
        'tsbPrintDay
        '
        Me.tsbPrintDay.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintDay.Image = Global.My.Resources.Resources.t_print
        Me.tsbPrintDay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintDay.Name = "tsbPrintDay"
        Me.tsbPrintDay.Size = New System.Drawing.Size(26, 26)
        Me.tsbPrintDay.Text = "Print Today"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 29)
        '
        'tsbViewDay
        '
        Me.tsbViewDay.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbViewDay.Image = Global.My.Resources.Resources.t_viewday
        Me.tsbViewDay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbViewDay.Name = "tsbViewDay"
        Me.tsbViewDay.Size = New System.Drawing.Size(26, 26)
        Me.tsbViewDay.Text = "Day View (F2)"
        '
        'tsbViewWeek
        '
        Me.tsbViewWeek.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbViewWeek.Image = Global.My.Resources.Resources.t_viewweek
        Me.tsbViewWeek.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbViewWeek.Name = "tsbViewWeek"
        Me.tsbViewWeek.Size = New System.Drawing.Size(26, 26)
        Me.tsbViewWeek.Text = "Week View (F3)"
        '
        'tsbViewMonth
        '
        Me.tsbViewMonth.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbViewMonth.Image = Global.My.Resources.Resources.t_viewmonth
        Me.tsbViewMonth.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbViewMonth.Name = "tsbViewMonth"
        Me.tsbViewMonth.Size = New System.Drawing.Size(26, 26)
        Me.tsbViewMonth.Text = "Month View (Shift+F2)"
        '
        'tsbViewYear
        '
        Me.tsbViewYear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbViewYear.Image = Global.My.Resources.Resources.t_viewyear
        Me.tsbViewYear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbViewYear.Name = "tsbViewYear"
        Me.tsbViewYear.Size = New System.Drawing.Size(26, 26)
        Me.tsbViewYear.Text = "Year View (Shift+F3)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 29)
        '
        'tsbPhoneBook
        '
        Me.tsbPhoneBook.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPhoneBook.Image = Global.My.Resources.Resources.t_pb
        Me.tsbPhoneBook.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPhoneBook.Name = "tsbPhoneBook"
        Me.tsbPhoneBook.Size = New System.Drawing.Size(26, 26)
        Me.tsbPhoneBook.Text = "Office Accelerator Phone Book"
        '
        'tsSepPhoneBook
        '
        Me.tsSepPhoneBook.Name = "tsSepPhoneBook"
        Me.tsSepPhoneBook.Size = New System.Drawing.Size(6, 29)
        '
        'tsbCategory
        '
        Me.tsbCategory.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCategory.Image = Global.My.Resources.Resources.t_category
        Me.tsbCategory.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCategory.Name = "tsbCategory"
        Me.tsbCategory.Size = New System.Drawing.Size(26, 26)
        Me.tsbCategory.Text = "Create or Select a Category"
        '
        'tslCategory
        '
        Me.tslCategory.Name = "tslCategory"
        Me.tslCategory.Size = New System.Drawing.Size(89, 26)
        Me.tslCategory.Text = "Category: <all>"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(43, 26)
        Me.ToolStripLabel1.Text = "            "
        '
        'tsbTouchScreen
        '
        Me.tsbTouchScreen.Image = Global.My.Resources.Resources.a1_touchscreen
        Me.tsbTouchScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbTouchScreen.Name = "tsbTouchScreen"
        Me.tsbTouchScreen.Size = New System.Drawing.Size(103, 26)
        Me.tsbTouchScreen.Text = "Touch Screen"
        '
        'tsbSwitchScreen
        '
        Me.tsbSwitchScreen.Image = Global.My.Resources.Resources.a1_switchscreen
        Me.tsbSwitchScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSwitchScreen.Margin = New System.Windows.Forms.Padding(22, 1, 0, 2)
        Me.tsbSwitchScreen.Name = "tsbSwitchScreen"
        Me.tsbSwitchScreen.Size = New System.Drawing.Size(106, 26)
        Me.tsbSwitchScreen.Text = "Switch Screen"
        Me.tsbSwitchScreen.Visible = False
        '
        'toolstripShutoff
        '
        Me.toolstripShutoff.BackColor = System.Drawing.Color.Red
        Me.toolstripShutoff.CanOverflow = False
        Me.toolstripShutoff.ClickThrough = True
        Me.toolstripShutoff.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolstripShutoff.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.toolstripShutoff.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslShutoff})
        Me.toolstripShutoff.Location = New System.Drawing.Point(0, 24)
        Me.toolstripShutoff.Name = "toolstripShutoff"
        Me.toolstripShutoff.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.toolstripShutoff.Size = New System.Drawing.Size(880, 25)
        Me.toolstripShutoff.TabIndex = 61
        Me.toolstripShutoff.Text = "ToolStrip1"
        Me.toolstripShutoff.Visible = False
        '
        'tslShutoff
        '
        Me.tslShutoff.ForeColor = System.Drawing.Color.White
        Me.tslShutoff.Name = "tslShutoff"
        Me.tslShutoff.Size = New System.Drawing.Size(26, 22)
        Me.tslShutoff.Text = "tsl"
        '
        'lblDefault
        '
        Me.lblDefault.AutoSize = True
        Me.lblDefault.BackColor = System.Drawing.Color.Transparent
        Me.lblDefault.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDefault.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDefault.Location = New System.Drawing.Point(3, 0)
        Me.lblDefault.Name = "lblDefault"
        Me.lblDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDefault.Size = New System.Drawing.Size(153, 17)
        Me.lblDefault.TabIndex = 30
        Me.lblDefault.Text = "Default Calendar"
        Me.lblDefault.Visible = False
        '
        'lblUsers
        '
        Me.lblUsers.AutoSize = True
        Me.lblUsers.BackColor = System.Drawing.Color.Transparent
        Me.lblUsers.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUsers.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblUsers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUsers.Location = New System.Drawing.Point(3, 48)
        Me.lblUsers.Name = "lblUsers"
        Me.lblUsers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUsers.Size = New System.Drawing.Size(153, 17)
        Me.lblUsers.TabIndex = 4
        Me.lblUsers.Text = "Show Calendar for"
        Me.lblUsers.Visible = False
        '
        'SplitDayView
        '
        Me.SplitDayView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitDayView.Location = New System.Drawing.Point(168, 3)
        Me.SplitDayView.Name = "SplitDayView"
        '
        'SplitDayView.Panel1
        '
        Me.SplitDayView.Panel1.Controls.Add(Me.rbWebAppt)
        Me.SplitDayView.Panel1MinSize = 2
        '
        'SplitDayView.Panel2
        '
        Me.SplitDayView.Panel2.Controls.Add(Me.rbWebTask)
        Me.SplitDayView.Panel2MinSize = 2
        Me.SplitDayView.Size = New System.Drawing.Size(137, 799)
        Me.SplitDayView.SplitterDistance = 33
        Me.SplitDayView.TabIndex = 40
        '
        'rbWebAppt
        '
        Me.rbWebAppt.AllowDrop = True
        Me.rbWebAppt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.rbWebAppt.DisableHyperlinks = False
        Me.rbWebAppt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbWebAppt.DroppedEventEnabled = True
        Me.rbWebAppt.EditMode = False
        Me.rbWebAppt.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWebAppt.Location = New System.Drawing.Point(0, 0)
        Me.rbWebAppt.Name = "rbWebAppt"
        Me.rbWebAppt.PrintBackgroundForceOff = False
        Me.rbWebAppt.PrintBackgroundForceOn = False
        Me.rbWebAppt.PrintPageSetupFooter = Nothing
        Me.rbWebAppt.PrintPageSetupHeader = Nothing
        Me.rbWebAppt.PrintPageSetupOverride = False
        Me.rbWebAppt.Size = New System.Drawing.Size(33, 799)
        Me.rbWebAppt.TabIndex = 3
        '
        'rbWebTask
        '
        Me.rbWebTask.AllowDrop = True
        Me.rbWebTask.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.rbWebTask.DisableHyperlinks = False
        Me.rbWebTask.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbWebTask.DroppedEventEnabled = True
        Me.rbWebTask.EditMode = False
        Me.rbWebTask.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWebTask.Location = New System.Drawing.Point(0, 0)
        Me.rbWebTask.Name = "rbWebTask"
        Me.rbWebTask.PrintBackgroundForceOff = False
        Me.rbWebTask.PrintBackgroundForceOn = False
        Me.rbWebTask.PrintPageSetupFooter = Nothing
        Me.rbWebTask.PrintPageSetupHeader = Nothing
        Me.rbWebTask.PrintPageSetupOverride = False
        Me.rbWebTask.Size = New System.Drawing.Size(100, 799)
        Me.rbWebTask.TabIndex = 6
        '
        'tblWeekView
        '
        Me.tblWeekView.ColumnCount = 2
        Me.tblWeekView.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblWeekView.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblWeekView.Controls.Add(Me.tblWeekend, 1, 2)
        Me.tblWeekView.Controls.Add(Me.rbWebWeek4, 1, 1)
        Me.tblWeekView.Controls.Add(Me.rbWebWeek3, 1, 0)
        Me.tblWeekView.Controls.Add(Me.rbWebWeek1, 0, 1)
        Me.tblWeekView.Controls.Add(Me.rbWebWeek0, 0, 0)
        Me.tblWeekView.Controls.Add(Me.rbWebWeek2, 0, 2)
        Me.tblWeekView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblWeekView.Location = New System.Drawing.Point(454, 3)
        Me.tblWeekView.Name = "tblWeekView"
        Me.tblWeekView.RowCount = 3
        Me.tblWeekView.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tblWeekView.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tblWeekView.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tblWeekView.Size = New System.Drawing.Size(137, 799)
        Me.tblWeekView.TabIndex = 41
        '
        'tblWeekend
        '
        Me.tblWeekend.ColumnCount = 1
        Me.tblWeekend.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblWeekend.Controls.Add(Me.rbWebWeek5, 0, 0)
        Me.tblWeekend.Controls.Add(Me.rbWebWeek6, 0, 1)
        Me.tblWeekend.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblWeekend.Location = New System.Drawing.Point(68, 532)
        Me.tblWeekend.Margin = New System.Windows.Forms.Padding(0)
        Me.tblWeekend.Name = "tblWeekend"
        Me.tblWeekend.RowCount = 2
        Me.tblWeekend.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblWeekend.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblWeekend.Size = New System.Drawing.Size(69, 267)
        Me.tblWeekend.TabIndex = 0
        '
        'rbWebWeek5
        '
        Me.rbWebWeek5.AllowDrop = True
        Me.rbWebWeek5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.rbWebWeek5.DisableHyperlinks = False
        Me.rbWebWeek5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbWebWeek5.DroppedEventEnabled = True
        Me.rbWebWeek5.EditMode = False
        Me.rbWebWeek5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWebWeek5.Location = New System.Drawing.Point(0, 0)
        Me.rbWebWeek5.Margin = New System.Windows.Forms.Padding(0)
        Me.rbWebWeek5.Name = "rbWebWeek5"
        Me.rbWebWeek5.PrintBackgroundForceOff = False
        Me.rbWebWeek5.PrintBackgroundForceOn = False
        Me.rbWebWeek5.PrintPageSetupFooter = Nothing
        Me.rbWebWeek5.PrintPageSetupHeader = Nothing
        Me.rbWebWeek5.PrintPageSetupOverride = False
        Me.rbWebWeek5.Size = New System.Drawing.Size(69, 133)
        Me.rbWebWeek5.TabIndex = 12
        '
        'rbWebWeek6
        '
        Me.rbWebWeek6.AllowDrop = True
        Me.rbWebWeek6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.rbWebWeek6.DisableHyperlinks = False
        Me.rbWebWeek6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbWebWeek6.DroppedEventEnabled = True
        Me.rbWebWeek6.EditMode = False
        Me.rbWebWeek6.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWebWeek6.Location = New System.Drawing.Point(0, 133)
        Me.rbWebWeek6.Margin = New System.Windows.Forms.Padding(0)
        Me.rbWebWeek6.Name = "rbWebWeek6"
        Me.rbWebWeek6.PrintBackgroundForceOff = False
        Me.rbWebWeek6.PrintBackgroundForceOn = False
        Me.rbWebWeek6.PrintPageSetupFooter = Nothing
        Me.rbWebWeek6.PrintPageSetupHeader = Nothing
        Me.rbWebWeek6.PrintPageSetupOverride = False
        Me.rbWebWeek6.Size = New System.Drawing.Size(69, 134)
        Me.rbWebWeek6.TabIndex = 13
        '
        'rbWebWeek4
        '
        Me.rbWebWeek4.AllowDrop = True
        Me.rbWebWeek4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.rbWebWeek4.DisableHyperlinks = False
        Me.rbWebWeek4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbWebWeek4.DroppedEventEnabled = True
        Me.rbWebWeek4.EditMode = False
        Me.rbWebWeek4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWebWeek4.Location = New System.Drawing.Point(68, 266)
        Me.rbWebWeek4.Margin = New System.Windows.Forms.Padding(0)
        Me.rbWebWeek4.Name = "rbWebWeek4"
        Me.rbWebWeek4.PrintBackgroundForceOff = False
        Me.rbWebWeek4.PrintBackgroundForceOn = False
        Me.rbWebWeek4.PrintPageSetupFooter = Nothing
        Me.rbWebWeek4.PrintPageSetupHeader = Nothing
        Me.rbWebWeek4.PrintPageSetupOverride = False
        Me.rbWebWeek4.Size = New System.Drawing.Size(69, 266)
        Me.rbWebWeek4.TabIndex = 11
        '
        'rbWebWeek3
        '
        Me.rbWebWeek3.AllowDrop = True
        Me.rbWebWeek3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.rbWebWeek3.DisableHyperlinks = False
        Me.rbWebWeek3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbWebWeek3.DroppedEventEnabled = True
        Me.rbWebWeek3.EditMode = False
        Me.rbWebWeek3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWebWeek3.Location = New System.Drawing.Point(68, 0)
        Me.rbWebWeek3.Margin = New System.Windows.Forms.Padding(0)
        Me.rbWebWeek3.Name = "rbWebWeek3"
        Me.rbWebWeek3.PrintBackgroundForceOff = False
        Me.rbWebWeek3.PrintBackgroundForceOn = False
        Me.rbWebWeek3.PrintPageSetupFooter = Nothing
        Me.rbWebWeek3.PrintPageSetupHeader = Nothing
        Me.rbWebWeek3.PrintPageSetupOverride = False
        Me.rbWebWeek3.Size = New System.Drawing.Size(69, 266)
        Me.rbWebWeek3.TabIndex = 10
        '
        'rbWebWeek1
        '
        Me.rbWebWeek1.AllowDrop = True
        Me.rbWebWeek1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.rbWebWeek1.DisableHyperlinks = False
        Me.rbWebWeek1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbWebWeek1.DroppedEventEnabled = True
        Me.rbWebWeek1.EditMode = False
        Me.rbWebWeek1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWebWeek1.Location = New System.Drawing.Point(0, 266)
        Me.rbWebWeek1.Margin = New System.Windows.Forms.Padding(0)
        Me.rbWebWeek1.Name = "rbWebWeek1"
        Me.rbWebWeek1.PrintBackgroundForceOff = False
        Me.rbWebWeek1.PrintBackgroundForceOn = False
        Me.rbWebWeek1.PrintPageSetupFooter = Nothing
        Me.rbWebWeek1.PrintPageSetupHeader = Nothing
        Me.rbWebWeek1.PrintPageSetupOverride = False
        Me.rbWebWeek1.Size = New System.Drawing.Size(68, 266)
        Me.rbWebWeek1.TabIndex = 8
        '
        'rbWebWeek0
        '
        Me.rbWebWeek0.AllowDrop = True
        Me.rbWebWeek0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.rbWebWeek0.DisableHyperlinks = False
        Me.rbWebWeek0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbWebWeek0.DroppedEventEnabled = True
        Me.rbWebWeek0.EditMode = False
        Me.rbWebWeek0.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWebWeek0.Location = New System.Drawing.Point(0, 0)
        Me.rbWebWeek0.Margin = New System.Windows.Forms.Padding(0)
        Me.rbWebWeek0.Name = "rbWebWeek0"
        Me.rbWebWeek0.PrintBackgroundForceOff = False
        Me.rbWebWeek0.PrintBackgroundForceOn = False
        Me.rbWebWeek0.PrintPageSetupFooter = Nothing
        Me.rbWebWeek0.PrintPageSetupHeader = Nothing
        Me.rbWebWeek0.PrintPageSetupOverride = False
        Me.rbWebWeek0.Size = New System.Drawing.Size(68, 266)
        Me.rbWebWeek0.TabIndex = 7
        '
        'rbWebWeek2
        '
        Me.rbWebWeek2.AllowDrop = True
        Me.rbWebWeek2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.rbWebWeek2.DisableHyperlinks = False
        Me.rbWebWeek2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbWebWeek2.DroppedEventEnabled = True
        Me.rbWebWeek2.EditMode = False
        Me.rbWebWeek2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWebWeek2.Location = New System.Drawing.Point(0, 532)
        Me.rbWebWeek2.Margin = New System.Windows.Forms.Padding(0)
        Me.rbWebWeek2.Name = "rbWebWeek2"
        Me.rbWebWeek2.PrintBackgroundForceOff = False
        Me.rbWebWeek2.PrintBackgroundForceOn = False
        Me.rbWebWeek2.PrintPageSetupFooter = Nothing
        Me.rbWebWeek2.PrintPageSetupHeader = Nothing
        Me.rbWebWeek2.PrintPageSetupOverride = False
        Me.rbWebWeek2.Size = New System.Drawing.Size(68, 267)
        Me.rbWebWeek2.TabIndex = 9
        '
        'tblColumnView
        '
        Me.tblColumnView.ColumnCount = 4
        Me.tblColumnView.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tblColumnView.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tblColumnView.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tblColumnView.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tblColumnView.Controls.Add(Me.cmdColumn0, 0, 0)
        Me.tblColumnView.Controls.Add(Me.cmdColumn1, 1, 0)
        Me.tblColumnView.Controls.Add(Me.cmdColumn2, 2, 0)
        Me.tblColumnView.Controls.Add(Me.cmdColumn3, 3, 0)
        Me.tblColumnView.Controls.Add(Me.rbWebColumn0, 0, 1)
        Me.tblColumnView.Controls.Add(Me.rbWebColumn1, 1, 1)
        Me.tblColumnView.Controls.Add(Me.rbWebColumn2, 2, 1)
        Me.tblColumnView.Controls.Add(Me.rbWebColumn3, 3, 1)
        Me.tblColumnView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblColumnView.Location = New System.Drawing.Point(311, 3)
        Me.tblColumnView.Name = "tblColumnView"
        Me.tblColumnView.RowCount = 2
        Me.tblColumnView.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tblColumnView.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblColumnView.Size = New System.Drawing.Size(137, 799)
        Me.tblColumnView.TabIndex = 42
        '
        'cmdColumn0
        '
        Me.cmdColumn0.Alignment = 1
        Me.cmdColumn0.Caption = "col"
        Me.cmdColumn0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdColumn0.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdColumn0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdColumn0.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdColumn0.HighlightWidth = 0
        Me.cmdColumn0.Location = New System.Drawing.Point(0, 0)
        Me.cmdColumn0.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdColumn0.Name = "cmdColumn0"
        Me.cmdColumn0.Size = New System.Drawing.Size(34, 25)
        Me.cmdColumn0.TabIndex = 26
        '
        'cmdColumn1
        '
        Me.cmdColumn1.Alignment = 1
        Me.cmdColumn1.Caption = "col"
        Me.cmdColumn1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdColumn1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdColumn1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdColumn1.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdColumn1.HighlightWidth = 0
        Me.cmdColumn1.Location = New System.Drawing.Point(34, 0)
        Me.cmdColumn1.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdColumn1.Name = "cmdColumn1"
        Me.cmdColumn1.Size = New System.Drawing.Size(34, 25)
        Me.cmdColumn1.TabIndex = 27
        '
        'cmdColumn2
        '
        Me.cmdColumn2.Alignment = 1
        Me.cmdColumn2.Caption = "col"
        Me.cmdColumn2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdColumn2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdColumn2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdColumn2.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdColumn2.HighlightWidth = 0
        Me.cmdColumn2.Location = New System.Drawing.Point(68, 0)
        Me.cmdColumn2.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdColumn2.Name = "cmdColumn2"
        Me.cmdColumn2.Size = New System.Drawing.Size(34, 25)
        Me.cmdColumn2.TabIndex = 28
        '
        'cmdColumn3
        '
        Me.cmdColumn3.Alignment = 1
        Me.cmdColumn3.Caption = "col"
        Me.cmdColumn3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdColumn3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdColumn3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdColumn3.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdColumn3.HighlightWidth = 0
        Me.cmdColumn3.Location = New System.Drawing.Point(102, 0)
        Me.cmdColumn3.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdColumn3.Name = "cmdColumn3"
        Me.cmdColumn3.Size = New System.Drawing.Size(35, 25)
        Me.cmdColumn3.TabIndex = 29
        '
        'rbWebColumn0
        '
        Me.rbWebColumn0.AllowDrop = True
        Me.rbWebColumn0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.rbWebColumn0.DisableHyperlinks = False
        Me.rbWebColumn0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbWebColumn0.DroppedEventEnabled = True
        Me.rbWebColumn0.EditMode = False
        Me.rbWebColumn0.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWebColumn0.Location = New System.Drawing.Point(0, 25)
        Me.rbWebColumn0.Margin = New System.Windows.Forms.Padding(0)
        Me.rbWebColumn0.Name = "rbWebColumn0"
        Me.rbWebColumn0.PrintBackgroundForceOff = False
        Me.rbWebColumn0.PrintBackgroundForceOn = False
        Me.rbWebColumn0.PrintPageSetupFooter = Nothing
        Me.rbWebColumn0.PrintPageSetupHeader = Nothing
        Me.rbWebColumn0.PrintPageSetupOverride = False
        Me.rbWebColumn0.Size = New System.Drawing.Size(34, 774)
        Me.rbWebColumn0.TabIndex = 22
        '
        'rbWebColumn1
        '
        Me.rbWebColumn1.AllowDrop = True
        Me.rbWebColumn1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.rbWebColumn1.DisableHyperlinks = False
        Me.rbWebColumn1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbWebColumn1.DroppedEventEnabled = True
        Me.rbWebColumn1.EditMode = False
        Me.rbWebColumn1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWebColumn1.Location = New System.Drawing.Point(34, 25)
        Me.rbWebColumn1.Margin = New System.Windows.Forms.Padding(0)
        Me.rbWebColumn1.Name = "rbWebColumn1"
        Me.rbWebColumn1.PrintBackgroundForceOff = False
        Me.rbWebColumn1.PrintBackgroundForceOn = False
        Me.rbWebColumn1.PrintPageSetupFooter = Nothing
        Me.rbWebColumn1.PrintPageSetupHeader = Nothing
        Me.rbWebColumn1.PrintPageSetupOverride = False
        Me.rbWebColumn1.Size = New System.Drawing.Size(34, 774)
        Me.rbWebColumn1.TabIndex = 23
        '
        'rbWebColumn2
        '
        Me.rbWebColumn2.AllowDrop = True
        Me.rbWebColumn2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.rbWebColumn2.DisableHyperlinks = False
        Me.rbWebColumn2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbWebColumn2.DroppedEventEnabled = True
        Me.rbWebColumn2.EditMode = False
        Me.rbWebColumn2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWebColumn2.Location = New System.Drawing.Point(68, 25)
        Me.rbWebColumn2.Margin = New System.Windows.Forms.Padding(0)
        Me.rbWebColumn2.Name = "rbWebColumn2"
        Me.rbWebColumn2.PrintBackgroundForceOff = False
        Me.rbWebColumn2.PrintBackgroundForceOn = False
        Me.rbWebColumn2.PrintPageSetupFooter = Nothing
        Me.rbWebColumn2.PrintPageSetupHeader = Nothing
        Me.rbWebColumn2.PrintPageSetupOverride = False
        Me.rbWebColumn2.Size = New System.Drawing.Size(34, 774)
        Me.rbWebColumn2.TabIndex = 24
        '
        'rbWebColumn3
        '
        Me.rbWebColumn3.AllowDrop = True
        Me.rbWebColumn3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.rbWebColumn3.DisableHyperlinks = False
        Me.rbWebColumn3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbWebColumn3.DroppedEventEnabled = True
        Me.rbWebColumn3.EditMode = False
        Me.rbWebColumn3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWebColumn3.Location = New System.Drawing.Point(102, 25)
        Me.rbWebColumn3.Margin = New System.Windows.Forms.Padding(0)
        Me.rbWebColumn3.Name = "rbWebColumn3"
        Me.rbWebColumn3.PrintBackgroundForceOff = False
        Me.rbWebColumn3.PrintBackgroundForceOn = False
        Me.rbWebColumn3.PrintPageSetupFooter = Nothing
        Me.rbWebColumn3.PrintPageSetupHeader = Nothing
        Me.rbWebColumn3.PrintPageSetupOverride = False
        Me.rbWebColumn3.Size = New System.Drawing.Size(35, 774)
        Me.rbWebColumn3.TabIndex = 25
        '
        'tblCalTrio
        '
        Me.tblCalTrio.AutoSize = True
        Me.tblCalTrio.ColumnCount = 1
        Me.tblCalTrio.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tblCalTrio.Controls.Add(Me.rbWebColorKey, 0, 6)
        Me.tblCalTrio.Controls.Add(Me.cboDefault, 0, 1)
        Me.tblCalTrio.Controls.Add(Me.lblDefault, 0, 0)
        Me.tblCalTrio.Controls.Add(Me.lblUsers, 0, 2)
        Me.tblCalTrio.Controls.Add(Me.cboUsers, 0, 3)
        Me.tblCalTrio.Controls.Add(Me.calTrio, 0, 5)
        Me.tblCalTrio.Controls.Add(Me.cmdMultiCals, 0, 4)
        Me.tblCalTrio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblCalTrio.Location = New System.Drawing.Point(3, 3)
        Me.tblCalTrio.Name = "tblCalTrio"
        Me.tblCalTrio.RowCount = 7
        Me.tblCalTrio.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tblCalTrio.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tblCalTrio.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tblCalTrio.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tblCalTrio.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tblCalTrio.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tblCalTrio.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tblCalTrio.Size = New System.Drawing.Size(159, 799)
        Me.tblCalTrio.TabIndex = 44
        '
        'rbWebColorKey
        '
        Me.rbWebColorKey.AllowDrop = True
        Me.rbWebColorKey.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.rbWebColorKey.DisableHyperlinks = False
        Me.rbWebColorKey.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbWebColorKey.DroppedEventEnabled = True
        Me.rbWebColorKey.EditMode = False
        Me.rbWebColorKey.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWebColorKey.Location = New System.Drawing.Point(3, 640)
        Me.rbWebColorKey.Name = "rbWebColorKey"
        Me.rbWebColorKey.PrintBackgroundForceOff = False
        Me.rbWebColorKey.PrintBackgroundForceOn = False
        Me.rbWebColorKey.PrintPageSetupFooter = Nothing
        Me.rbWebColorKey.PrintPageSetupHeader = Nothing
        Me.rbWebColorKey.PrintPageSetupOverride = False
        Me.rbWebColorKey.Size = New System.Drawing.Size(153, 161)
        Me.rbWebColorKey.TabIndex = 14
        '
        'calTrio
        '
        Me.calTrio.FocusDate = New Date(2011, 9, 22, 0, 0, 0, 0)
        Me.calTrio.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.calTrio.Location = New System.Drawing.Point(3, 128)
        Me.calTrio.MaxYear = 2099
        Me.calTrio.MinYear = 1900
        Me.calTrio.Name = "calTrio"
        Me.calTrio.ShowCal1 = True
        Me.calTrio.ShowCal3 = True
        Me.calTrio.Size = New System.Drawing.Size(153, 506)
        Me.calTrio.StartOnMonday = False
        Me.calTrio.TabIndex = 33
        Me.calTrio.Visible = False
        '
        'cmdMultiCals
        '
        Me.cmdMultiCals.Alignment = 0
        Me.cmdMultiCals.Caption = "Show Multiple Cals"
        Me.cmdMultiCals.Dock = System.Windows.Forms.DockStyle.Top
        Me.cmdMultiCals.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMultiCals.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMultiCals.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMultiCals.HighlightWidth = 0
        Me.cmdMultiCals.Location = New System.Drawing.Point(3, 99)
        Me.cmdMultiCals.Name = "cmdMultiCals"
        Me.cmdMultiCals.Size = New System.Drawing.Size(153, 23)
        Me.cmdMultiCals.TabIndex = 32
        Me.cmdMultiCals.Visible = False
        '
        'tblMain
        '
        Me.tblMain.ColumnCount = 6
        Me.tblMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tblMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tblMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tblMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tblMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tblMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tblMain.Controls.Add(Me.tblCalTrio, 0, 0)
        Me.tblMain.Controls.Add(Me.SplitDayView, 1, 0)
        Me.tblMain.Controls.Add(Me.tblWeekView, 3, 0)
        Me.tblMain.Controls.Add(Me.tblColumnView, 2, 0)
        Me.tblMain.Controls.Add(Me.rbCalMonth1, 4, 0)
        Me.tblMain.Controls.Add(Me.rbCalYear1, 5, 0)
        Me.tblMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblMain.Location = New System.Drawing.Point(0, 53)
        Me.tblMain.Name = "tblMain"
        Me.tblMain.RowCount = 1
        Me.tblMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblMain.Size = New System.Drawing.Size(880, 805)
        Me.tblMain.TabIndex = 45
        '
        'rbCalMonth1
        '
        Me.rbCalMonth1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbCalMonth1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbCalMonth1.Location = New System.Drawing.Point(598, 0)
        Me.rbCalMonth1.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.rbCalMonth1.Name = "rbCalMonth1"
        Me.rbCalMonth1.ShowCatID = Nothing
        Me.rbCalMonth1.Size = New System.Drawing.Size(139, 805)
        Me.rbCalMonth1.StartOnMonday = False
        Me.rbCalMonth1.TabIndex = 18
        '
        'rbCalYear1
        '
        Me.rbCalYear1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbCalYear1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbCalYear1.Location = New System.Drawing.Point(740, 3)
        Me.rbCalYear1.Name = "rbCalYear1"
        Me.rbCalYear1.Size = New System.Drawing.Size(137, 799)
        Me.rbCalYear1.StartOnMonday = False
        Me.rbCalYear1.TabIndex = 19
        '
        'picCover
        '
        Me.picCover.Location = New System.Drawing.Point(670, 98)
        Me.picCover.Name = "picCover"
        Me.picCover.Size = New System.Drawing.Size(92, 71)
        Me.picCover.TabIndex = 46
        Me.picCover.TabStop = False
        Me.picCover.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(541, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(62, 29)
        Me.Button1.TabIndex = 47
        Me.Button1.Text = "test"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'cmdMessage
        '
        Me.cmdMessage.AutoSize = True
        Me.cmdMessage.BackColor = System.Drawing.SystemColors.Window
        Me.cmdMessage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmdMessage.Location = New System.Drawing.Point(689, 287)
        Me.cmdMessage.Name = "cmdMessage"
        Me.cmdMessage.Size = New System.Drawing.Size(353, 145)
        Me.cmdMessage.TabIndex = 84
        Me.cmdMessage.Text = "Please wait while the search completes."
        Me.cmdMessage.UseVisualStyleBackColor = False
        Me.cmdMessage.Visible = False
        '
        'rbWebCat
        '
        Me.rbWebCat.AllowDrop = True
        Me.rbWebCat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.rbWebCat.DisableHyperlinks = False
        Me.rbWebCat.DroppedEventEnabled = True
        Me.rbWebCat.EditMode = False
        Me.rbWebCat.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWebCat.Location = New System.Drawing.Point(1021, 140)
        Me.rbWebCat.Name = "rbWebCat"
        Me.rbWebCat.PrintBackgroundForceOff = False
        Me.rbWebCat.PrintBackgroundForceOn = False
        Me.rbWebCat.PrintPageSetupFooter = Nothing
        Me.rbWebCat.PrintPageSetupHeader = Nothing
        Me.rbWebCat.PrintPageSetupOverride = False
        Me.rbWebCat.Size = New System.Drawing.Size(81, 321)
        Me.rbWebCat.TabIndex = 17
        Me.rbWebCat.Visible = False
        '
        'rbWebPrint
        '
        Me.rbWebPrint.AllowDrop = True
        Me.rbWebPrint.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.rbWebPrint.DisableHyperlinks = False
        Me.rbWebPrint.DroppedEventEnabled = True
        Me.rbWebPrint.EditMode = False
        Me.rbWebPrint.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWebPrint.Location = New System.Drawing.Point(758, 278)
        Me.rbWebPrint.Name = "rbWebPrint"
        Me.rbWebPrint.PrintBackgroundForceOff = False
        Me.rbWebPrint.PrintBackgroundForceOn = False
        Me.rbWebPrint.PrintPageSetupFooter = Nothing
        Me.rbWebPrint.PrintPageSetupHeader = Nothing
        Me.rbWebPrint.PrintPageSetupOverride = False
        Me.rbWebPrint.Size = New System.Drawing.Size(257, 73)
        Me.rbWebPrint.TabIndex = 16
        Me.rbWebPrint.Visible = False
        '
        'frmAccCalMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(880, 880)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.picCover)
        Me.Controls.Add(Me.cmdMessage)
        Me.Controls.Add(Me.rbWebCat)
        Me.Controls.Add(Me.rbWebPrint)
        Me.Controls.Add(Me.tblMain)
        Me.Controls.Add(Me.Toolbar1)
        Me.Controls.Add(Me.toolstripShutoff)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(144, 150)
        Me.MinimumSize = New System.Drawing.Size(640, 480)
        Me.Name = "frmAccCalMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Calendar"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.StatusBar1.ResumeLayout(False)
        Me.StatusBar1.PerformLayout()
        Me.Toolbar1.ResumeLayout(False)
        Me.Toolbar1.PerformLayout()
        Me.toolstripShutoff.ResumeLayout(False)
        Me.toolstripShutoff.PerformLayout()
        Me.SplitDayView.Panel1.ResumeLayout(False)
        Me.SplitDayView.Panel2.ResumeLayout(False)
        CType(Me.SplitDayView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitDayView.ResumeLayout(False)
        Me.tblWeekView.ResumeLayout(False)
        Me.tblWeekend.ResumeLayout(False)
        Me.tblColumnView.ResumeLayout(False)
        Me.tblCalTrio.ResumeLayout(False)
        Me.tblCalTrio.PerformLayout()
        Me.tblMain.ResumeLayout(False)
        Me.tblMain.PerformLayout()
        CType(Me.picCover, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
