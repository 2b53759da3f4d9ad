#Region "Imports"
Imports System.Data.OleDb
Imports System.Dynamic
Imports System.IO
Imports System.Threading
Imports QUAVABEX.DbLists.DbListNames
Imports QUAVABEX.OptionsScreenOptions
Imports QUAVABEX.VbPatHack
Imports Newtonsoft.Json
Imports DorvaZa
Imports Oadbook.OaDbApi
Imports QUAVABEX.MarketingConsts.eEmailEditorTabNumbers
Imports QUAVABEX.CustomContactFields
Imports QUAVABEX.CYVEVEXControls
Imports System.ServiceModel

#End Region
Namespace QUAVABEX
Partial Public Class DbmainFrm
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    'This call is required by the Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSearch2 = New System.Windows.Forms.Button()
        Me.cmdSearch1 = New System.Windows.Forms.Button()
        Me.cmdRestoreSC = New System.Windows.Forms.Button()
        Me.cmdAddNewContact = New System.Windows.Forms.Button()
        Me.cmdAddNewContact2 = New System.Windows.Forms.Button()
        Me.btnSelectWebsite = New System.Windows.Forms.Button()
        Me.btnSelectCampaign = New System.Windows.Forms.Button()
        Me.cmdSearchLess = New QUAVABEX.rbDropArrow()
        Me.cmdSearchMore = New QUAVABEX.rbDropArrow()
        Me.cmdFoldersOptions = New System.Windows.Forms.Button()
        Me.cmdReloadCats = New System.Windows.Forms.Button()
        Me.btnSelectCampaignGroup = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabPageSearchWebsites = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.cboWebsites = New System.Windows.Forms.ComboBox()
        Me.tvWebsites = New QUAVABEX.CYVEVEXControls.cyvevexTreeViewSelect()
        Me.TabPageSearchFolder = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.cboFolders = New System.Windows.Forms.ComboBox()
        Me.tvFolders = New QUAVABEX.CYVEVEXControls.cyvevexTreeViewSelect()
        Me.TabPageSearchCampaigns = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.tvCampaigns = New QUAVABEX.CYVEVEXControls.cyvevexTreeViewSelect()
        Me.cboCampaigns = New System.Windows.Forms.ComboBox()
        Me.MainMenu1 = New MenuStripEx()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_StopPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_PrintReview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_PrintWiz = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_PrintWiz_Contact = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_PrintWiz_SR = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_PrintWiz_SRListing = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_PrintWiz_SepFolderReport = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFile_PrintWiz_AllFolders = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_PrintWiz_Cat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_PrintWiz_MergeFields = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_Labels = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_Labels_Contact = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_Labels_SR = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_Labels_ReturnAddress = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_Labels_Custom = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFile_LoginRecoverySetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_ChangePW = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_ClearAutoLogin = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_ClearAutoLoginPW = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_LoginSep = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFile_ContactOwner = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_ContactOwner_ToMe = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_ContactOwner_ToUnowned = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_ContactOwner_ToAny = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_ContactOwner_Sep = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFile_ContactOwner_SR = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_ContactOwnerSep = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFile_FieldsStandard = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_FieldsCustom = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_FieldsPanels = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_FieldsSep = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMyAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_Admin = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_Admin_UserSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_Admin_CustomFields = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_Admin_Sep = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFile_Admin_SearchByMyPB = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_File_Admin_SearchByUser = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_File_Admin_SearchByContactAccessLevel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_AdvAdmin = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_AdvAdmin_ResetToEveryone = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_AdvAdmin_ContactAccess = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_AdminSep = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFile_Options = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrefSub0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrefSub2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrefSub4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectEmailClient = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrefSub5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmCustomizeMainScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrefSub7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrefSub8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrefSub9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrefSub10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPrefSub11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrefSub13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToggleFastSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrefSub14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrefSRTextSize = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrefSub15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrefSub18 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPrefSub19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrefSub20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_OptionsSep = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFile_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContact = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContact_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContact_Review = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContact_CopyToClip = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContact_Sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuContact_EditCats = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContact_EditLogs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContact_EditDocLinks = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContact_EditLinks = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContact_EditIntels = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContact_NewAction = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContact_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuContact_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContact_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuContact_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContact_NewUse = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContact_Sep5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuContact_Print = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContact_PrintLabel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContact_Sep6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuContact_SendEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContact_GotoWebsite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContact_MapStreet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContact_MapDriveTo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContact_Sep7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuContact_Dial = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFolders = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFolders_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFolders_NewList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMailingListFolders = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFolders_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFolders_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUndeleteFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUndeleteList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFolders_Sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFolders_RemoveContacts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFolders_Sep5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFolders_Refresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFolders_Prop = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSR = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSR_GroupChange = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSR_GroupChange_Address = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSR_GroupChange_Phone = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSR_GroupChange_EmailDomain = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSR_GroupChange_Website = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSR_GroupChange_SetCompanyLink = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSR_GroupChange_Field = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSR_GroupChange_CopyCustom = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSR_GroupDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSR_Group_Sep = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSR_UndoSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSR_ClearSR = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSR_RemoveContact = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSR_SaveToCat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSR_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSR_Prev = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSR_Merge = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSR_GroupCommon = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSR_RemoveCommon = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSR_Sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSR_KeepChecked = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSR_KeepUnchecked = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSR_CheckAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSR_UncheckAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSR_CheckRange = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSR_Sep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSR_Sort = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCategories = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCategories_Create = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCategories_Undelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarketing = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarketing_EmailConsole = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarketing_EditDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarketing_SendEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarketing_SetupWizard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMarketing_AlertConsole = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMarketing_Options = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmContactMarketingFolders = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmContactMailingLists = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmContactSendMarketingEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools_Sep3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools_DupRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools_MergeContacts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools_UndeleteContact = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTools_HistoryContacts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools_HistorySearches = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsSub9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTools_Import = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools_Export = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools_Sep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTools_IXRERIA = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools_StartWord = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools_Calc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools_Zipcode = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools_ZIPDistance = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools_FindZipCodes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools_AddCounty = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp_OAWebsite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp_OAMobile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp_OnlineGuide = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAccountAdmins = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelp_AutoUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelp_About = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddIn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddIn_AccMenuInMSWord = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddIn_AccMenuInWP = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddIn_AccMenuSep = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAddIn_OutlookInstall = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddIn_OutlookSep = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAddIn_ContactRefSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddIn_Enable = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPopupLists = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPopupLists_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPopupLists_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPopupLists_Prop = New System.Windows.Forms.ToolStripMenuItem()
        Me.timerPopMenu = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonPadPic = New System.Windows.Forms.Panel()
        Me.lblButtonPadCaption = New System.Windows.Forms.Label()
        Me.PadBut5 = New System.Windows.Forms.Button()
        Me.PadBut4 = New System.Windows.Forms.Button()
        Me.PadBut3 = New System.Windows.Forms.Button()
        Me.PadBut2 = New System.Windows.Forms.Button()
        Me.PadBut1 = New System.Windows.Forms.Button()
        Me.PadBut0 = New System.Windows.Forms.Button()
        Me.timerWebExecCmd = New System.Windows.Forms.Timer(Me.components)
        Me.picSearchLess = New System.Windows.Forms.Panel()
        Me.cboSearch2Field = New System.Windows.Forms.ComboBox()
        Me.txtSearch2 = New System.Windows.Forms.TextBox()
        Me.lblSearchFor = New System.Windows.Forms.Label()
        Me.tvCat = New System.Windows.Forms.TreeView()
        Me.toolstripCrm = New ToolStripEx()
        Me.tsbNewContact = New System.Windows.Forms.ToolStripButton()
        Me.tstNewUseContact = New System.Windows.Forms.ToolStripButton()
        Me.sepCrm1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbEditContact = New System.Windows.Forms.ToolStripButton()
        Me.tstReviewContact = New System.Windows.Forms.ToolStripButton()
        Me.tstDeleteContact = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrintContact = New System.Windows.Forms.ToolStripButton()
        Me.sepCrm2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPasteTo = New System.Windows.Forms.ToolStripButton()
        Me.tsbSendEmail = New System.Windows.Forms.ToolStripButton()
        Me.tsbMap = New System.Windows.Forms.ToolStripButton()
        Me.tsbMyPB = New System.Windows.Forms.ToolStripButton()
        Me.tsbDial = New System.Windows.Forms.ToolStripButton()
        Me.sepCrm3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbWordProcessor = New System.Windows.Forms.ToolStripButton()
        Me.tsbToday = New System.Windows.Forms.ToolStripButton()
        Me.tsbCalendar = New System.Windows.Forms.ToolStripButton()
        Me.sepCrm5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbZipCodeLookup = New System.Windows.Forms.ToolStripButton()
        Me.tsbZipDistance = New System.Windows.Forms.ToolStripButton()
        Me.tsbOptions = New System.Windows.Forms.ToolStripButton()
        Me.tsbTouchScreen = New System.Windows.Forms.ToolStripButton()
        Me.tsbSwitchScreen = New System.Windows.Forms.ToolStripButton()
        Me.timerDisplayCnn = New System.Windows.Forms.Timer(Me.components)
        Me.timerSetDashboardEntryID = New System.Windows.Forms.Timer(Me.components)
        Me.timerStartup = New System.Windows.Forms.Timer(Me.components)
        Me.timerStatusBar = New System.Windows.Forms.Timer(Me.components)
        Me.StatusBar1 = New System.Windows.Forms.StatusStrip()
        Me._StatusBar1_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.imlFolderIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.PrnTimer = New System.Windows.Forms.Timer(Me.components)
        Me.timerButtonPad = New System.Windows.Forms.Timer(Me.components)
        Me.picSearchMore = New System.Windows.Forms.Panel()
        Me.lblSCTest = New System.Windows.Forms.Label()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.cboSC6 = New System.Windows.Forms.ComboBox()
        Me.cboSC5 = New System.Windows.Forms.ComboBox()
        Me.cboSC4 = New System.Windows.Forms.ComboBox()
        Me.cboSC3 = New System.Windows.Forms.ComboBox()
        Me.cboSC2 = New System.Windows.Forms.ComboBox()
        Me.cboSC1 = New System.Windows.Forms.ComboBox()
        Me.cboSC0 = New System.Windows.Forms.ComboBox()
        Me.picSearchContext = New System.Windows.Forms.Panel()
        Me.cmdShowMoreAdvSearch = New QUAVABEX.rbDropArrow()
        Me.chkAdvSearch = New System.Windows.Forms.CheckBox()
        Me.optSearchContext0 = New System.Windows.Forms.RadioButton()
        Me.optSearchContext1 = New System.Windows.Forms.RadioButton()
        Me.optSearchContext2 = New System.Windows.Forms.RadioButton()
        Me.lblSearchInFolder = New System.Windows.Forms.Label()
        Me.dropCat = New QUAVABEX.rbDropButton()
        Me.rbComboSC1 = New QUAVABEX.rbComboBox()
        Me.rbComboSC2 = New QUAVABEX.rbComboBox()
        Me.rbComboSC0 = New QUAVABEX.rbComboBox()
        Me.rbComboSC3 = New QUAVABEX.rbComboBox()
        Me.rbComboSC4 = New QUAVABEX.rbComboBox()
        Me.rbComboSC5 = New QUAVABEX.rbComboBox()
        Me.rbComboSC6 = New QUAVABEX.rbComboBox()
        Me.SCLab0 = New System.Windows.Forms.Label()
        Me.SCLab1 = New System.Windows.Forms.Label()
        Me.SCLab2 = New System.Windows.Forms.Label()
        Me.SCLab3 = New System.Windows.Forms.Label()
        Me.SCLab4 = New System.Windows.Forms.Label()
        Me.SCLab5 = New System.Windows.Forms.Label()
        Me.SCLab6 = New System.Windows.Forms.Label()
        Me.SCLab7 = New System.Windows.Forms.Label()
        Me.timerShutdown = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutMain = New System.Windows.Forms.TableLayoutPanel()
        Me.toolstripShutoff = New ToolStripEx()
        Me.tslShutoff = New System.Windows.Forms.ToolStripLabel()
        Me.toolstripMarketing = New ToolStripEx()
        Me.tsbOa1mm = New System.Windows.Forms.ToolStripButton()
        Me.sepMarketing1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbMMConsole = New System.Windows.Forms.ToolStripButton()
        Me.tsbMMEditDoc = New System.Windows.Forms.ToolStripButton()
        Me.tsbMMSendEmail = New System.Windows.Forms.ToolStripButton()
        Me.tsbMMAlerts = New System.Windows.Forms.ToolStripButton()
        Me.sepMarketing2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbMMImport = New System.Windows.Forms.ToolStripButton()
        Me.tsbMarketingOptions = New System.Windows.Forms.ToolStripButton()
        Me.tsbMMHelp = New System.Windows.Forms.ToolStripButton()
        Me.splitDashboardNew = New System.Windows.Forms.SplitContainer()
        Me.splitFolderNew = New System.Windows.Forms.SplitContainer()
        Me.TabControlFolders = New System.Windows.Forms.TabControl()
        Me.TabPageSearchAllPB = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.tvAllPB = New QUAVABEX.CYVEVEXControls.cyvevexTreeViewSelect()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPageSearchCampaignGroups = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.tvCampaignGroups = New QUAVABEX.CYVEVEXControls.cyvevexTreeViewSelect()
        Me.cboCampaignGroups = New System.Windows.Forms.ComboBox()
        Me.TabPageSearchImportFolders = New System.Windows.Forms.TabPage()
        Me.tvImportFolders = New QUAVABEX.CYVEVEXControls.cyvevexTreeViewSelect()
        Me.picSearchResult = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.panelSR = New System.Windows.Forms.Panel()
        Me.ALVsb = New System.Windows.Forms.VScrollBar()
        Me.picSize = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSRDescription = New System.Windows.Forms.Label()
        Me.Toolbar2 = New ToolStripEx()
        Me.tsbFoldersAreaShow = New System.Windows.Forms.ToolStripButton()
        Me.tsbFoldersAreaHide = New System.Windows.Forms.ToolStripButton()
        Me.tsbSearchSame = New System.Windows.Forms.ToolStripButton()
        Me.tddSearchSame = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ChooseAMenuOptionBelowToToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindContactsLikeTheSelectedContactToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmNoContact = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSameCompanyExact = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSameCompanyFirstWord = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSameLastName = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSameFirstName = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSameFirstLastName = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSameStreetCity = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSameStreetCityExact = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSameCity = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSameState = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSameZip = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSameAreaCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSamePhone = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSameEmailAddress = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSameEmailDomain = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbFastSearchIsOn = New System.Windows.Forms.ToolStripButton()
        Me.tsbFastSearchIsOff = New System.Windows.Forms.ToolStripButton()
        Me.tsbSRView = New System.Windows.Forms.ToolStripButton()
        Me.tsbUndo = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveToCat = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbMergeAll = New System.Windows.Forms.ToolStripButton()
        Me.tsbGroupCommon = New System.Windows.Forms.ToolStripButton()
        Me.tsbRemoveCommon = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCheck = New System.Windows.Forms.ToolStripButton()
        Me.tsbUnchecked = New System.Windows.Forms.ToolStripButton()
        Me.tsbCheckAll = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbClearSR = New System.Windows.Forms.ToolStripButton()
        Me.tsbTextBigger = New System.Windows.Forms.ToolStripButton()
        Me.panelSRTabs = New System.Windows.Forms.TableLayoutPanel()
        Me.optSRTab0 = New System.Windows.Forms.RadioButton()
        Me.optSRTab1 = New System.Windows.Forms.RadioButton()
        Me.TabPic0 = New QUAVABEX.rbShadedTabs()
        Me.panelDashboard = New System.Windows.Forms.Panel()
        Me.btnDashClose = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabControlDash2 = New System.Windows.Forms.TabControl()
        Me.TabPageNotes = New System.Windows.Forms.TabPage()
        Me.TabPageMyNotes = New System.Windows.Forms.TabPage()
        Me.rbWebDashboard2 = New QUAVABEX.rbWebBrowser()
        Me.TabPageSentEmails = New System.Windows.Forms.TabPage()
        Me.TabPageActions = New System.Windows.Forms.TabPage()
        Me.TabPageFields = New System.Windows.Forms.TabPage()
        Me.TabPageLog = New System.Windows.Forms.TabPage()
        Me.TabPageLinks = New System.Windows.Forms.TabPage()
        Me.TabPageDocLinks = New System.Windows.Forms.TabPage()
        Me.TabPageBackground = New System.Windows.Forms.TabPage()
        Me.rbWebDashboard0 = New QUAVABEX.rbWebBrowser()
        Me.TabControlDash1 = New System.Windows.Forms.TabControl()
        Me.TabPageFolders = New System.Windows.Forms.TabPage()
        Me.rbWebDashboard1 = New QUAVABEX.rbWebBrowser()
        Me.TabPageMailingLists = New System.Windows.Forms.TabPage()
        Me.TabPageMarketing = New System.Windows.Forms.TabPage()
        Me.TabPageCats = New System.Windows.Forms.TabPage()
        Me.TabPageDataSheet = New System.Windows.Forms.TabPage()
        Me.TabPageReferrals = New System.Windows.Forms.TabPage()
        Me.ToolBarDash = New ToolStripEx()
        Me.tsbDashOAMobile = New System.Windows.Forms.ToolStripButton()
        Me.tsbDashPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsbDashFolders = New System.Windows.Forms.ToolStripButton()
        Me.tsbDashMailingLists = New System.Windows.Forms.ToolStripButton()
        Me.tsbDashCategories = New System.Windows.Forms.ToolStripButton()
        Me.tsbMarketingFolders = New System.Windows.Forms.ToolStripButton()
        Me.tsbDashDataSheet = New System.Windows.Forms.ToolStripButton()
        Me.tsbDashAction = New System.Windows.Forms.ToolStripButton()
        Me.tsbDashSendEmail = New System.Windows.Forms.ToolStripButton()
        Me.tsbSendMarketingEmail = New System.Windows.Forms.ToolStripButton()
        Me.tsbDashPasteTo = New System.Windows.Forms.ToolStripButton()
        Me.lblDashboardTitleBar = New System.Windows.Forms.Label()
        Me.cmdDashboard = New QUAVABEX.rbBar()
        Me.cmdMessage = New System.Windows.Forms.Button()
        Me.ctlMoreAdvSearch = New QUAVABEX.rbAdvancedSearch()
        Me.TimerStartCalendar = New System.Windows.Forms.Timer(Me.components)
        Me.timerFunnelText = New System.Windows.Forms.Timer(Me.components)
        Me.tsbDashRefresh = New System.Windows.Forms.ToolStripButton()
        Me.tsbDashTextSize = New System.Windows.Forms.ToolStripButton()
        Me.TabPageSearchWebsites.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TabPageSearchFolder.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TabPageSearchCampaigns.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.ButtonPadPic.SuspendLayout()
        Me.picSearchLess.SuspendLayout()
        Me.toolstripCrm.SuspendLayout()
        Me.StatusBar1.SuspendLayout()
        Me.picSearchMore.SuspendLayout()
        Me.picSearchContext.SuspendLayout()
        Me.TableLayoutMain.SuspendLayout()
        Me.toolstripShutoff.SuspendLayout()
        Me.toolstripMarketing.SuspendLayout()
        CType(Me.splitDashboardNew, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitDashboardNew.Panel1.SuspendLayout()
        Me.splitDashboardNew.Panel2.SuspendLayout()
        Me.splitDashboardNew.SuspendLayout()
        CType(Me.splitFolderNew, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitFolderNew.Panel1.SuspendLayout()
        Me.splitFolderNew.Panel2.SuspendLayout()
        Me.splitFolderNew.SuspendLayout()
        Me.TabControlFolders.SuspendLayout()
        Me.TabPageSearchAllPB.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TabPageSearchCampaignGroups.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabPageSearchImportFolders.SuspendLayout()
        Me.picSearchResult.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.panelSR.SuspendLayout()
        CType(Me.picSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Toolbar2.SuspendLayout()
        Me.panelSRTabs.SuspendLayout()
        Me.panelDashboard.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TabControlDash2.SuspendLayout()
        Me.TabPageMyNotes.SuspendLayout()
        Me.TabControlDash1.SuspendLayout()
        Me.TabPageFolders.SuspendLayout()
        Me.ToolBarDash.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 500
        Me.ToolTip1.ShowAlways = True
        '
        'cmdSearch2
        '
        Me.cmdSearch2.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSearch2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSearch2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSearch2.Location = New System.Drawing.Point(296, 7)
        Me.cmdSearch2.Name = "cmdSearch2"
        Me.cmdSearch2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSearch2.Size = New System.Drawing.Size(72, 27)
        Me.cmdSearch2.TabIndex = 60
        Me.cmdSearch2.TabStop = False
        Me.cmdSearch2.Text = "&Search"
        Me.ToolTip1.SetToolTip(Me.cmdSearch2, "Search for all contacts that match the given value")
        Me.cmdSearch2.UseVisualStyleBackColor = True
        '
        'cmdSearch1
        '
        Me.cmdSearch1.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSearch1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSearch1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSearch1.Location = New System.Drawing.Point(17, 3)
        Me.cmdSearch1.Name = "cmdSearch1"
        Me.cmdSearch1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSearch1.Size = New System.Drawing.Size(72, 27)
        Me.cmdSearch1.TabIndex = 28
        Me.cmdSearch1.TabStop = False
        Me.cmdSearch1.Text = "&Search"
        Me.ToolTip1.SetToolTip(Me.cmdSearch1, "Enter search values to the right then click here to do the search")
        Me.cmdSearch1.UseVisualStyleBackColor = True
        '
        'cmdRestoreSC
        '
        Me.cmdRestoreSC.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRestoreSC.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRestoreSC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRestoreSC.Location = New System.Drawing.Point(17, 32)
        Me.cmdRestoreSC.Name = "cmdRestoreSC"
        Me.cmdRestoreSC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRestoreSC.Size = New System.Drawing.Size(72, 27)
        Me.cmdRestoreSC.TabIndex = 29
        Me.cmdRestoreSC.TabStop = False
        Me.cmdRestoreSC.Text = "&Restore"
        Me.ToolTip1.SetToolTip(Me.cmdRestoreSC, "Restore the search values at right to the last ones you used")
        Me.cmdRestoreSC.UseVisualStyleBackColor = True
        '
        'cmdAddNewContact
        '
        Me.cmdAddNewContact.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddNewContact.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddNewContact.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddNewContact.Location = New System.Drawing.Point(17, 73)
        Me.cmdAddNewContact.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdAddNewContact.Name = "cmdAddNewContact"
        Me.cmdAddNewContact.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddNewContact.Size = New System.Drawing.Size(72, 27)
        Me.cmdAddNewContact.TabIndex = 30
        Me.cmdAddNewContact.TabStop = False
        Me.cmdAddNewContact.Text = "Add &New"
        Me.ToolTip1.SetToolTip(Me.cmdAddNewContact, "Add a New Contact to this Phone Book")
        Me.cmdAddNewContact.UseVisualStyleBackColor = True
        '
        'cmdAddNewContact2
        '
        Me.cmdAddNewContact2.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddNewContact2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddNewContact2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddNewContact2.Location = New System.Drawing.Point(392, 7)
        Me.cmdAddNewContact2.Name = "cmdAddNewContact2"
        Me.cmdAddNewContact2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddNewContact2.Size = New System.Drawing.Size(121, 27)
        Me.cmdAddNewContact2.TabIndex = 63
        Me.cmdAddNewContact2.TabStop = False
        Me.cmdAddNewContact2.Text = "Add New Contact"
        Me.ToolTip1.SetToolTip(Me.cmdAddNewContact2, "Add a New Contact to this Phone Book")
        Me.cmdAddNewContact2.UseVisualStyleBackColor = True
        '
        'btnSelectWebsite
        '
        Me.btnSelectWebsite.AutoSize = True
        Me.btnSelectWebsite.Location = New System.Drawing.Point(144, 2)
        Me.btnSelectWebsite.Margin = New System.Windows.Forms.Padding(3, 2, 3, 3)
        Me.btnSelectWebsite.Name = "btnSelectWebsite"
        Me.btnSelectWebsite.Size = New System.Drawing.Size(59, 27)
        Me.btnSelectWebsite.TabIndex = 87
        Me.btnSelectWebsite.Text = "More..."
        Me.ToolTip1.SetToolTip(Me.btnSelectWebsite, "See more information to select a campaign")
        Me.btnSelectWebsite.UseVisualStyleBackColor = True
        '
        'btnSelectCampaign
        '
        Me.btnSelectCampaign.AutoSize = True
        Me.btnSelectCampaign.Location = New System.Drawing.Point(144, 2)
        Me.btnSelectCampaign.Margin = New System.Windows.Forms.Padding(3, 2, 3, 3)
        Me.btnSelectCampaign.Name = "btnSelectCampaign"
        Me.btnSelectCampaign.Size = New System.Drawing.Size(59, 27)
        Me.btnSelectCampaign.TabIndex = 86
        Me.btnSelectCampaign.Text = "More..."
        Me.ToolTip1.SetToolTip(Me.btnSelectCampaign, "See more information to select a campaign")
        Me.btnSelectCampaign.UseVisualStyleBackColor = True
        '
        'cmdSearchLess
        '
        Me.cmdSearchLess.ArrowDirection = QUAVABEX.rbDropArrow.rbArrowDirection.rbArrowDirection_Up
        Me.cmdSearchLess.BorderIsThin = True
        Me.cmdSearchLess.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSearchLess.IsDown = False
        Me.cmdSearchLess.Location = New System.Drawing.Point(0, 4)
        Me.cmdSearchLess.MaxArrowWidth = 0
        Me.cmdSearchLess.Name = "cmdSearchLess"
        Me.cmdSearchLess.Size = New System.Drawing.Size(17, 25)
        Me.cmdSearchLess.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmdSearchLess, "Show Fewer Options (simple)")
        '
        'cmdSearchMore
        '
        Me.cmdSearchMore.ArrowDirection = QUAVABEX.rbDropArrow.rbArrowDirection.rbArrowDirection_Down
        Me.cmdSearchMore.BorderIsThin = True
        Me.cmdSearchMore.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSearchMore.IsDown = False
        Me.cmdSearchMore.Location = New System.Drawing.Point(0, 8)
        Me.cmdSearchMore.MaxArrowWidth = 0
        Me.cmdSearchMore.Name = "cmdSearchMore"
        Me.cmdSearchMore.Size = New System.Drawing.Size(17, 25)
        Me.cmdSearchMore.TabIndex = 81
        Me.ToolTip1.SetToolTip(Me.cmdSearchMore, "Show More Options (extended)")
        '
        'cmdFoldersOptions
        '
        Me.cmdFoldersOptions.AutoSize = True
        Me.cmdFoldersOptions.Location = New System.Drawing.Point(144, 2)
        Me.cmdFoldersOptions.Margin = New System.Windows.Forms.Padding(3, 2, 3, 3)
        Me.cmdFoldersOptions.Name = "cmdFoldersOptions"
        Me.cmdFoldersOptions.Size = New System.Drawing.Size(59, 27)
        Me.cmdFoldersOptions.TabIndex = 39
        Me.cmdFoldersOptions.Text = "More..."
        Me.ToolTip1.SetToolTip(Me.cmdFoldersOptions, "Folder Options")
        Me.cmdFoldersOptions.UseVisualStyleBackColor = True
        '
        'cmdReloadCats
        '
        Me.cmdReloadCats.AutoSize = True
        Me.cmdReloadCats.Location = New System.Drawing.Point(735, 200)
        Me.cmdReloadCats.Name = "cmdReloadCats"
        Me.cmdReloadCats.Size = New System.Drawing.Size(190, 27)
        Me.cmdReloadCats.TabIndex = 20
        Me.cmdReloadCats.TabStop = False
        Me.cmdReloadCats.Text = "Refresh the List of Categories"
        Me.ToolTip1.SetToolTip(Me.cmdReloadCats, "Use this on network phone books to show new or changed categories by other users")
        Me.cmdReloadCats.Visible = False
        '
        'btnSelectCampaignGroup
        '
        Me.btnSelectCampaignGroup.AutoSize = True
        Me.btnSelectCampaignGroup.Location = New System.Drawing.Point(144, 2)
        Me.btnSelectCampaignGroup.Margin = New System.Windows.Forms.Padding(3, 2, 3, 3)
        Me.btnSelectCampaignGroup.Name = "btnSelectCampaignGroup"
        Me.btnSelectCampaignGroup.Size = New System.Drawing.Size(59, 27)
        Me.btnSelectCampaignGroup.TabIndex = 86
        Me.btnSelectCampaignGroup.Text = "More..."
        Me.ToolTip1.SetToolTip(Me.btnSelectCampaignGroup, "See more information to select a campaign")
        Me.btnSelectCampaignGroup.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.AutoSize = True
        Me.Button1.Location = New System.Drawing.Point(144, 2)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(59, 27)
        Me.Button1.TabIndex = 39
        Me.Button1.Text = "More..."
        Me.ToolTip1.SetToolTip(Me.Button1, "Folder Options")
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'TabPageSearchWebsites
        '
        Me.TabPageSearchWebsites.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPageSearchWebsites.Location = New System.Drawing.Point(4, 26)
        Me.TabPageSearchWebsites.Name = "TabPageSearchWebsites"
        Me.TabPageSearchWebsites.Size = New System.Drawing.Size(206, 138)
        Me.TabPageSearchWebsites.TabIndex = 1
        Me.TabPageSearchWebsites.Text = "Marketing"
        Me.TabPageSearchWebsites.ToolTipText = "Referrals, Unsubscribes, Subscribes, Bad Emails and more"
        Me.TabPageSearchWebsites.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.cboWebsites, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.tvWebsites, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.btnSelectWebsite, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(206, 138)
        Me.TableLayoutPanel3.TabIndex = 85
        '
        'cboWebsites
        '
        Me.cboWebsites.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboWebsites.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWebsites.FormattingEnabled = True
        Me.cboWebsites.Location = New System.Drawing.Point(0, 3)
        Me.cboWebsites.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.cboWebsites.Name = "cboWebsites"
        Me.cboWebsites.Size = New System.Drawing.Size(141, 25)
        Me.cboWebsites.TabIndex = 85
        '
        'tvWebsites
        '
        Me.tvWebsites.AllowDrop = True
        Me.tvWebsites.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel3.SetColumnSpan(Me.tvWebsites, 2)
        Me.tvWebsites.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvWebsites.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvWebsites.HideSelection = False
        Me.tvWebsites.HotTracking = True
        Me.tvWebsites.Indent = 22
        Me.tvWebsites.Location = New System.Drawing.Point(0, 32)
        Me.tvWebsites.Margin = New System.Windows.Forms.Padding(0)
        Me.tvWebsites.Name = "tvWebsites"
        Me.tvWebsites.Size = New System.Drawing.Size(206, 106)
        Me.tvWebsites.TabIndex = 84
        Me.tvWebsites.TabStop = False
        '
        'TabPageSearchFolder
        '
        Me.TabPageSearchFolder.Controls.Add(Me.TableLayoutPanel7)
        Me.TabPageSearchFolder.Location = New System.Drawing.Point(4, 26)
        Me.TabPageSearchFolder.Name = "TabPageSearchFolder"
        Me.TabPageSearchFolder.Size = New System.Drawing.Size(206, 138)
        Me.TabPageSearchFolder.TabIndex = 0
        Me.TabPageSearchFolder.Text = "Folders"
        Me.TabPageSearchFolder.ToolTipText = "Currently Available Folders"
        Me.TabPageSearchFolder.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.cboFolders, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.cmdFoldersOptions, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.tvFolders, 0, 1)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 2
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(206, 138)
        Me.TableLayoutPanel7.TabIndex = 85
        '
        'cboFolders
        '
        Me.cboFolders.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboFolders.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFolders.FormattingEnabled = True
        Me.cboFolders.Location = New System.Drawing.Point(0, 3)
        Me.cboFolders.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.cboFolders.Name = "cboFolders"
        Me.cboFolders.Size = New System.Drawing.Size(141, 25)
        Me.cboFolders.TabIndex = 66
        '
        'tvFolders
        '
        Me.tvFolders.AllowDrop = True
        Me.tvFolders.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel7.SetColumnSpan(Me.tvFolders, 2)
        Me.tvFolders.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvFolders.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvFolders.HideSelection = False
        Me.tvFolders.HotTracking = True
        Me.tvFolders.Indent = 22
        Me.tvFolders.Location = New System.Drawing.Point(0, 32)
        Me.tvFolders.Margin = New System.Windows.Forms.Padding(0)
        Me.tvFolders.Name = "tvFolders"
        Me.tvFolders.Size = New System.Drawing.Size(206, 106)
        Me.tvFolders.TabIndex = 83
        Me.tvFolders.TabStop = False
        '
        'TabPageSearchCampaigns
        '
        Me.TabPageSearchCampaigns.Controls.Add(Me.TableLayoutPanel6)
        Me.TabPageSearchCampaigns.Location = New System.Drawing.Point(4, 26)
        Me.TabPageSearchCampaigns.Name = "TabPageSearchCampaigns"
        Me.TabPageSearchCampaigns.Size = New System.Drawing.Size(206, 138)
        Me.TabPageSearchCampaigns.TabIndex = 2
        Me.TabPageSearchCampaigns.Text = "Sent Emails"
        Me.TabPageSearchCampaigns.ToolTipText = "Details on the contacts that were sent marketing emails"
        Me.TabPageSearchCampaigns.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.tvCampaigns, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.cboCampaigns, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btnSelectCampaign, 1, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 2
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(206, 138)
        Me.TableLayoutPanel6.TabIndex = 0
        '
        'tvCampaigns
        '
        Me.tvCampaigns.AllowDrop = True
        Me.tvCampaigns.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel6.SetColumnSpan(Me.tvCampaigns, 2)
        Me.tvCampaigns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvCampaigns.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvCampaigns.HideSelection = False
        Me.tvCampaigns.HotTracking = True
        Me.tvCampaigns.Indent = 22
        Me.tvCampaigns.Location = New System.Drawing.Point(0, 32)
        Me.tvCampaigns.Margin = New System.Windows.Forms.Padding(0)
        Me.tvCampaigns.Name = "tvCampaigns"
        Me.tvCampaigns.Size = New System.Drawing.Size(206, 106)
        Me.tvCampaigns.TabIndex = 85
        Me.tvCampaigns.TabStop = False
        '
        'cboCampaigns
        '
        Me.cboCampaigns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboCampaigns.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCampaigns.FormattingEnabled = True
        Me.cboCampaigns.Location = New System.Drawing.Point(0, 3)
        Me.cboCampaigns.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.cboCampaigns.Name = "cboCampaigns"
        Me.cboCampaigns.Size = New System.Drawing.Size(141, 25)
        Me.cboCampaigns.Sorted = True
        Me.cboCampaigns.TabIndex = 0
        '
        'MainMenu1
        '
        Me.MainMenu1.ClickThrough = True
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuContact, Me.mnuFolders, Me.mnuSR, Me.mnuCategories, Me.mnuMarketing, Me.mnuTools_Sep3, Me.mnuHelp, Me.mnuAddIn, Me.mnuPopupLists})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(817, 24)
        Me.MainMenu1.TabIndex = 87
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile_StopPrint, Me.mnuFile_PrintReview, Me.mnuFile_PrintWiz, Me.mnuFile_Labels, Me.mnuFile_Sep1, Me.mnuFile_LoginRecoverySetup, Me.mnuFile_ChangePW, Me.mnuFile_ClearAutoLogin, Me.mnuFile_ClearAutoLoginPW, Me.mnuFile_LoginSep, Me.mnuFile_ContactOwner, Me.mnuFile_ContactOwnerSep, Me.mnuFile_FieldsStandard, Me.mnuFile_FieldsCustom, Me.mnuFile_FieldsPanels, Me.mnuFile_FieldsSep, Me.mnuMyAccount, Me.mnuFile_Admin, Me.mnuFile_AdvAdmin, Me.mnuFile_AdminSep, Me.mnuFile_Options, Me.mnuFile_OptionsSep, Me.mnuFile_Exit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(40, 20)
        Me.mnuFile.Text = "&FILE"
        '
        'mnuFile_StopPrint
        '
        Me.mnuFile_StopPrint.Name = "mnuFile_StopPrint"
        Me.mnuFile_StopPrint.Size = New System.Drawing.Size(253, 22)
        Me.mnuFile_StopPrint.Text = "Stop Background &Print..."
        Me.mnuFile_StopPrint.Visible = False
        '
        'mnuFile_PrintReview
        '
        Me.mnuFile_PrintReview.Image = My.Resources.Resources.a1_print
        Me.mnuFile_PrintReview.Name = "mnuFile_PrintReview"
        Me.mnuFile_PrintReview.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuFile_PrintReview.Size = New System.Drawing.Size(253, 22)
        Me.mnuFile_PrintReview.Text = "Print Contact &Review"
        '
        'mnuFile_PrintWiz
        '
        Me.mnuFile_PrintWiz.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile_PrintWiz_Contact, Me.mnuFile_PrintWiz_SR, Me.mnuFile_PrintWiz_SRListing, Me.mnuFile_PrintWiz_SepFolderReport, Me.mnuFile_PrintWiz_AllFolders, Me.mnuFile_PrintWiz_Cat, Me.mnuFile_PrintWiz_MergeFields})
        Me.mnuFile_PrintWiz.Name = "mnuFile_PrintWiz"
        Me.mnuFile_PrintWiz.Size = New System.Drawing.Size(253, 22)
        Me.mnuFile_PrintWiz.Text = "&Print Wizard"
        '
        'mnuFile_PrintWiz_Contact
        '
        Me.mnuFile_PrintWiz_Contact.Image = My.Resources.Resources.d_print
        Me.mnuFile_PrintWiz_Contact.Name = "mnuFile_PrintWiz_Contact"
        Me.mnuFile_PrintWiz_Contact.Size = New System.Drawing.Size(230, 22)
        Me.mnuFile_PrintWiz_Contact.Text = "Selected &Contact..."
        '
        'mnuFile_PrintWiz_SR
        '
        Me.mnuFile_PrintWiz_SR.Name = "mnuFile_PrintWiz_SR"
        Me.mnuFile_PrintWiz_SR.Size = New System.Drawing.Size(230, 22)
        Me.mnuFile_PrintWiz_SR.Text = "Current Search &Result..."
        '
        'mnuFile_PrintWiz_SRListing
        '
        Me.mnuFile_PrintWiz_SRListing.Name = "mnuFile_PrintWiz_SRListing"
        Me.mnuFile_PrintWiz_SRListing.Size = New System.Drawing.Size(230, 22)
        Me.mnuFile_PrintWiz_SRListing.Text = "Listing on &Screen..."
        '
        'mnuFile_PrintWiz_SepFolderReport
        '
        Me.mnuFile_PrintWiz_SepFolderReport.Name = "mnuFile_PrintWiz_SepFolderReport"
        Me.mnuFile_PrintWiz_SepFolderReport.Size = New System.Drawing.Size(227, 6)
        '
        'mnuFile_PrintWiz_AllFolders
        '
        Me.mnuFile_PrintWiz_AllFolders.Name = "mnuFile_PrintWiz_AllFolders"
        Me.mnuFile_PrintWiz_AllFolders.Size = New System.Drawing.Size(230, 22)
        Me.mnuFile_PrintWiz_AllFolders.Text = "Folder and List Names..."
        '
        'mnuFile_PrintWiz_Cat
        '
        Me.mnuFile_PrintWiz_Cat.Name = "mnuFile_PrintWiz_Cat"
        Me.mnuFile_PrintWiz_Cat.Size = New System.Drawing.Size(230, 22)
        Me.mnuFile_PrintWiz_Cat.Text = "List of &Categories..."
        '
        'mnuFile_PrintWiz_MergeFields
        '
        Me.mnuFile_PrintWiz_MergeFields.Name = "mnuFile_PrintWiz_MergeFields"
        Me.mnuFile_PrintWiz_MergeFields.Size = New System.Drawing.Size(230, 22)
        Me.mnuFile_PrintWiz_MergeFields.Text = "List of Custom &Merge Fields..."
        '
        'mnuFile_Labels
        '
        Me.mnuFile_Labels.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile_Labels_Contact, Me.mnuFile_Labels_SR, Me.mnuFile_Labels_ReturnAddress, Me.mnuFile_Labels_Custom})
        Me.mnuFile_Labels.Name = "mnuFile_Labels"
        Me.mnuFile_Labels.Size = New System.Drawing.Size(253, 22)
        Me.mnuFile_Labels.Text = "Print Labels"
        '
        'mnuFile_Labels_Contact
        '
        Me.mnuFile_Labels_Contact.Name = "mnuFile_Labels_Contact"
        Me.mnuFile_Labels_Contact.Size = New System.Drawing.Size(196, 22)
        Me.mnuFile_Labels_Contact.Text = "Selected &Contact..."
        '
        'mnuFile_Labels_SR
        '
        Me.mnuFile_Labels_SR.Name = "mnuFile_Labels_SR"
        Me.mnuFile_Labels_SR.Size = New System.Drawing.Size(196, 22)
        Me.mnuFile_Labels_SR.Text = "Current Search &Result..."
        '
        'mnuFile_Labels_ReturnAddress
        '
        Me.mnuFile_Labels_ReturnAddress.Name = "mnuFile_Labels_ReturnAddress"
        Me.mnuFile_Labels_ReturnAddress.Size = New System.Drawing.Size(196, 22)
        Me.mnuFile_Labels_ReturnAddress.Text = "&Return Address..."
        '
        'mnuFile_Labels_Custom
        '
        Me.mnuFile_Labels_Custom.Name = "mnuFile_Labels_Custom"
        Me.mnuFile_Labels_Custom.Size = New System.Drawing.Size(196, 22)
        Me.mnuFile_Labels_Custom.Text = "Enter Your Own &Text..."
        '
        'mnuFile_Sep1
        '
        Me.mnuFile_Sep1.Name = "mnuFile_Sep1"
        Me.mnuFile_Sep1.Size = New System.Drawing.Size(250, 6)
        '
        'mnuFile_LoginRecoverySetup
        '
        Me.mnuFile_LoginRecoverySetup.Name = "mnuFile_LoginRecoverySetup"
        Me.mnuFile_LoginRecoverySetup.Size = New System.Drawing.Size(253, 22)
        Me.mnuFile_LoginRecoverySetup.Text = "Setup Login Recovery..."
        '
        'mnuFile_ChangePW
        '
        Me.mnuFile_ChangePW.Name = "mnuFile_ChangePW"
        Me.mnuFile_ChangePW.Size = New System.Drawing.Size(253, 22)
        Me.mnuFile_ChangePW.Text = "Change &Your Password..."
        '
        'mnuFile_ClearAutoLogin
        '
        Me.mnuFile_ClearAutoLogin.Name = "mnuFile_ClearAutoLogin"
        Me.mnuFile_ClearAutoLogin.Size = New System.Drawing.Size(253, 22)
        Me.mnuFile_ClearAutoLogin.Text = "Clear All Auto &Login Settings..."
        '
        'mnuFile_ClearAutoLoginPW
        '
        Me.mnuFile_ClearAutoLoginPW.Name = "mnuFile_ClearAutoLoginPW"
        Me.mnuFile_ClearAutoLoginPW.Size = New System.Drawing.Size(253, 22)
        Me.mnuFile_ClearAutoLoginPW.Text = "Clear Password Auto Login Only..."
        '
        'mnuFile_LoginSep
        '
        Me.mnuFile_LoginSep.Name = "mnuFile_LoginSep"
        Me.mnuFile_LoginSep.Size = New System.Drawing.Size(250, 6)
        '
        'mnuFile_ContactOwner
        '
        Me.mnuFile_ContactOwner.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile_ContactOwner_ToMe, Me.mnuFile_ContactOwner_ToUnowned, Me.mnuFile_ContactOwner_ToAny, Me.mnuFile_ContactOwner_Sep, Me.mnuFile_ContactOwner_SR})
        Me.mnuFile_ContactOwner.Name = "mnuFile_ContactOwner"
        Me.mnuFile_ContactOwner.Size = New System.Drawing.Size(253, 22)
        Me.mnuFile_ContactOwner.Text = "Assign Contact Owner"
        '
        'mnuFile_ContactOwner_ToMe
        '
        Me.mnuFile_ContactOwner_ToMe.Name = "mnuFile_ContactOwner_ToMe"
        Me.mnuFile_ContactOwner_ToMe.Size = New System.Drawing.Size(316, 22)
        Me.mnuFile_ContactOwner_ToMe.Text = "Assign Selected Contact Owner to &Me"
        '
        'mnuFile_ContactOwner_ToUnowned
        '
        Me.mnuFile_ContactOwner_ToUnowned.Name = "mnuFile_ContactOwner_ToUnowned"
        Me.mnuFile_ContactOwner_ToUnowned.Size = New System.Drawing.Size(316, 22)
        Me.mnuFile_ContactOwner_ToUnowned.Text = "Assign Selected Contact Owner to '&No Owner'"
        '
        'mnuFile_ContactOwner_ToAny
        '
        Me.mnuFile_ContactOwner_ToAny.Name = "mnuFile_ContactOwner_ToAny"
        Me.mnuFile_ContactOwner_ToAny.Size = New System.Drawing.Size(316, 22)
        Me.mnuFile_ContactOwner_ToAny.Text = "&Assign Selected Contact Owner to..."
        '
        'mnuFile_ContactOwner_Sep
        '
        Me.mnuFile_ContactOwner_Sep.Name = "mnuFile_ContactOwner_Sep"
        Me.mnuFile_ContactOwner_Sep.Size = New System.Drawing.Size(313, 6)
        '
        'mnuFile_ContactOwner_SR
        '
        Me.mnuFile_ContactOwner_SR.Name = "mnuFile_ContactOwner_SR"
        Me.mnuFile_ContactOwner_SR.Size = New System.Drawing.Size(316, 22)
        Me.mnuFile_ContactOwner_SR.Text = "Assign &Search Result to..."
        '
        'mnuFile_ContactOwnerSep
        '
        Me.mnuFile_ContactOwnerSep.Name = "mnuFile_ContactOwnerSep"
        Me.mnuFile_ContactOwnerSep.Size = New System.Drawing.Size(250, 6)
        '
        'mnuFile_FieldsStandard
        '
        Me.mnuFile_FieldsStandard.Name = "mnuFile_FieldsStandard"
        Me.mnuFile_FieldsStandard.Size = New System.Drawing.Size(253, 22)
        Me.mnuFile_FieldsStandard.Text = "&Edit Standard Fields..."
        '
        'mnuFile_FieldsCustom
        '
        Me.mnuFile_FieldsCustom.Name = "mnuFile_FieldsCustom"
        Me.mnuFile_FieldsCustom.Size = New System.Drawing.Size(253, 22)
        Me.mnuFile_FieldsCustom.Text = "Edit Custom &Fields..."
        '
        'mnuFile_FieldsPanels
        '
        Me.mnuFile_FieldsPanels.Name = "mnuFile_FieldsPanels"
        Me.mnuFile_FieldsPanels.Size = New System.Drawing.Size(253, 22)
        Me.mnuFile_FieldsPanels.Text = "Edit Custom Field Pa&nels..."
        '
        'mnuFile_FieldsSep
        '
        Me.mnuFile_FieldsSep.Name = "mnuFile_FieldsSep"
        Me.mnuFile_FieldsSep.Size = New System.Drawing.Size(250, 6)
        '
        'mnuMyAccount
        '
        Me.mnuMyAccount.Image = My.Resources.Resources.oamobile
        Me.mnuMyAccount.Name = "mnuMyAccount"
        Me.mnuMyAccount.Size = New System.Drawing.Size(253, 22)
        Me.mnuMyAccount.Text = "My Account"
        '
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
#End Region
End Class
End Namespace
