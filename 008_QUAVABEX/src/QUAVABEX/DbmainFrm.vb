' Holds the field declarations of the main form: controls bound with WithEvents, settings and
' cache objects, selection and sort counters, printing, dashboard and drag-and-drop state, and
' fixed dashboard section keys. Every member here is a field or constant with no code of its own,
' so any reading or writing of them happens in other methods of the partial class. Value-type
' fields start at zero or False and object fields start as Nothing, so the class's methods must
' assign them before depending on them.
Option Explicit On

Imports DorvaZa
Imports QUAVABEX.CYVEVEXControls

Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DbmainFrm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods elsewhere in the partial class attach to these controls' events
    ''' through Handles clauses, and reassigning a field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents TabPageSearchCampaigns As System.Windows.Forms.TabPage
    Friend WithEvents tvWebsites As CYVEVEXControls.cyvevexTreeViewSelect
    Friend WithEvents tvCampaigns As CYVEVEXControls.cyvevexTreeViewSelect
    Friend WithEvents cboCampaigns As System.Windows.Forms.ComboBox
    Friend WithEvents cboWebsites As System.Windows.Forms.ComboBox
    Friend WithEvents mnuTools_ZIPDistance As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUndeleteFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUndeleteList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbDashRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDashTextSize As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' Starts as Nothing rather than an empty string until something assigns it.
    ''' </summary>
    Private msErrorDescription As String

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '   SCREEN JUST LOADED GLOBAL VARIABLES/FLAGS
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    Private mPBViewSettingsOld As DorvaZa.Options.PBViewSettingsEx
    ''' <summary>
    ''' The current, old and default view settings are three separate fields of the same type; they
    ''' refer to distinct objects only if each is assigned its own instance.
    ''' </summary>
    Private mPBViewSettings As DorvaZa.Options.PBViewSettingsEx
    Private mPBViewDefaultSettings As DorvaZa.Options.PBViewSettingsEx

    ''' <summary>
    ''' Public fields like this one can be read and replaced directly by code outside the form, so
    ''' their state is not controlled by this class alone.
    ''' </summary>
    Public mContactEditForm As QUAVABEX.ContactEditForm8 '' Edit form
    Public mAccMenuCommandInput As AccMenuCommandInput
    Public mbOptionsEM_Refresh As Boolean
    Public mOptionsEM As Options.EmailMarketingSettingsEx
    Public mMainSearchCriteria As AccItemSearchIDs
    Public mFolderCacheNet As FolderCache.Cache
    Private mCategoryCacheNet As CatCache.CacheListResult

    Private mFormCatNet As frmCatNet
    Private mFormCatSaveSRNet As frmCatSaveSRNet

    Private mHistoryContacts As List(Of AccPBHistoryContact)

    Public mContactEditFields As FieldList.ContactEditListResult
    Public mAddinSettings As Options.AddinSettings
    Public mAddinDeprecated As Options.AddinSettings

    ''' <summary>
    ''' These three selection counters start at zero, so reading them before any selection is
    ''' recorded gives zero rather than an error.
    ''' </summary>
    Public LastSelectCount As Integer   ' Last select count
    Public LastSelectStart As Integer   ' First contact selected
    Public LastSelectEnd As Integer     ' Last contact selected
    Public LastHighlightContact As Boolean

    Public mbSortIsAdvanced As Boolean
    Public mlSortFieldsCount As Integer


    Private mGDIForm As AccGDIForm
    Private mGDIPictureBox As AccGDIPictureBox

    '   SearchSame is global, not per-folder
    Private mHistorySearchItems As List(Of AccPBHistorySearchItem)
    Public miSRTextSize As Integer
    Private mbHanderAdded As Boolean
    Private miSizeNormal_Toolbar As Integer
    Private miSizeNormal_ToolButton As Integer
    ''' <summary>
    ''' As a constant, this toolbar adjustment is the same for every instance and cannot be
    ''' reassigned, unlike the normal sizes stored in the two fields above it.
    ''' </summary>
    Private Const miSizeAdjust_Toolbar As Integer = 10

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '   Category Sheet printing
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private miPopMenuAction As Integer
    Private mBackgroundQUAVABEXPrintDoc As QUAVABEXPrintDocument
    Private mbPrinting As Boolean

    ''''''''''''''''''''''''''''''''
    '   Dashboard things
    ''''''''''''''''''''''''''''''''

    Private mlWebIndex As Integer
    Private msWebCommand As String
    Private msWebEntryID As String
    Private msWebDataID As String
    Private msWebParam As String

    ''' <summary>
    ''' Both flags start False, so redisplay is off and no dashboard load is marked until code sets
    ''' them.
    ''' </summary>
    Private _RedisplayAllEnabled As Boolean
    Private _DashboardLoading As Boolean

    Private msDashboardLoadedRecordID As String
    Private msSetDashboardEntryID As String

    Private mlLastClick As Integer
    Private mbSamePage As Boolean

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '       dragging over to other windows
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private mbMouseDownSRContact As Boolean
    Private mbDraggingSRContact As Boolean
    Private mbDraggingSRSeparator As Boolean
    Private mDragdropContactData As DataObject

    '   SR display configuration class
    Public mSRDisplay As AccPBSRDisplay

    Public mCampaignListAccessView As List(Of ECampaign.ListItem)
    Public mCampaignGroupListAccessView As List(Of ECampaignGroup.ListItem)
    Public mWebsiteListAccessView As List(Of EWebsite.ListItem)

    Public mImportFoldersApi As ImportFolder.GetListResult

    Public msLastAlertID As String


    Private mbStartCalendarMinimized As Boolean

    Private mbSetupFormDone As Boolean

    ''' <summary>
    ''' Class-level constants without a modifier are Private, so these dashboard keys are visible
    ''' only inside this class, and each is a distinct lowercase literal.
    ''' </summary>
    Const dashKey_MyDataSheet As String = "contactdatasheet"
    Const dashKey_Marketing As String = "contactmarketing"
    Const dashKey_Intel As String = "contactintel"
    Const dashKey_MailingLists As String = "contactmailinglist"
    Const dashKey_Folders As String = "contactfolders"
    Const dashKey_Cats As String = "contactcats"
    Const dashKey_Referrals As String = "contactrefs"
    Const dashKey_Actions As String = "contactactions"
    Const dashKey_PublicNotes As String = "contactnotes"
    Const dashKey_MyNotes As String = "contactprinotes"
    Const dashKey_Panels As String = "contactpanels"
    Const dashKey_Logs As String = "contactlog"
    Const dashKey_Links As String = "contactlinks"

    ''' <summary>
    ''' Changing any key's text changes it everywhere the constant is used in the class, so keys
    ''' compared against stored or received values must be changed together.
    ''' </summary>
    Const dashKey_SentEmails As String = "contactsentemails"
    Const dashKey_DocLinks As String = "contactdoclinks"


    Private mApiPhoneBookDDE As AccApiPhoneBookCommApi

    ''' <summary>
    ''' Shared makes this result a single value for all instances of the form, so two open instances
    ''' would overwrite each other's stored result.
    ''' </summary>
    Private Shared msDoRequestDataResult As String

    '   ButtonPad caption and button count storage
    Private msButtonPadCaption As String
    Private miButtonPadDefault As Integer

    Private mSave_X As Integer
    Private mSave_Y As Integer

    Private mValidateSession As AccSessionValidateControl

    ''' <summary>
    ''' Starts at zero until the class assigns a zoom level.
    ''' </summary>
    Private miZoom As Integer

End Class
End Namespace
