' Keeps one user's settings in memory and syncs them with a server store in which each setting is
' an item under the topic "uSet", keyed by user ID. Every persisted field has a twin _old field
' that holds the value last read from or written to the server. Setters raise IsChanged when a new
' value differs, and SaveSettings writes only the fields that differ from their twin. Set a valid
' UserID first, then call GetSettings, change values, and call SaveSettings. Both calls return 0
' on success, -133 for a bad user ID, -101 on an HTTP error, -102 when permission is denied and
' -199 on an exception.
Option Strict On
Option Explicit On

Namespace QUAVABEX
''' <summary>
''' Enum settings are stored as their integer text and booleans as "1" or an empty string. The
''' phrase text is split over numbered items. UserID and the HTML properties have no twin and no
''' item key, so they live only in memory and are never read from or written to the server.
''' </summary>
Public Class AccPBUserSettingsNet
    ''' <summary>
    ''' GetSettings overwrites this on every call, with "" on success. Each server helper also
    ''' overwrites it on every call, so after a failed save it holds the message from the helper
    ''' call that failed.
    ''' </summary>
    Public Property ErrorDescription As String = ""
    ''' <summary>
    ''' Raised by any setter whose new value differs from the current one. Cleared by GetSettings
    ''' and by a SaveSettings call that writes everything. While it is False, SaveSettings returns 0
    ''' without any server call, so clearing it by hand hides pending edits from the next save.
    ''' Changing a value and then changing it back leaves it True, but the save then finds no
    ''' differing field and makes no calls.
    ''' </summary>
    Public Property IsChanged As Boolean = False

    ''' <summary>
    ''' Every item this class lists, saves or deletes is sent with this topic, and GetSettings
    ''' requests only this topic for the user.
    ''' </summary>
    Const accPBUserTopic_Settings As String = "uSet"

    ''' <summary>
    ''' These strings, not the property names, are the names stored on the server, and several
    ''' differ from their property: NoAllContacts is stored as "NoEnt" and the dashboard settings
    ''' under "mw" keys. Changing a constant leaves values stored under the old key unread.
    ''' </summary>
    Const ITEMKEY_AutoSearch As String = "AutoSearch"
    Const ITEMKEY_SearchInFolder As String = "SearchInFolder"
    Const ITEMKEY_StartCalendar As String = "StartCalendar"
    Const ITEMKEY_StartIXRERIA As String = "StartIXRERIA"
    Const ITEMKEY_Updates As String = "Updates"
    Const ITEMKEY_NoAllContacts As String = "NoEnt"
    Const ITEMKEY_NoDropPrompt As String = "NoDropPrompt"
    Const ITEMKEY_StartUpSearch As String = "StartUpSearch"
    Const ITEMKEY_StartUpFolderType As String = "StartUpFolderType"
    Const ITEMKEY_StartUpFolderID As String = "StartUpFolderID"
    Const ITEMKEY_StartUpLastFolderID As String = "StartUpLastFolderID"
    Const ITEMKEY_FastSearch As String = "FastSearch"
    Const ITEMKEY_AdvSearch As String = "AdvSearch"
    Const ITEMKEY_AdvOrSearch As String = "AdvOrSearch"
    Const ITEMKEY_AdvMultiCats As String = "AdvMultiCats"
    Const ITEMKEY_AdvOnAllCats As String = "AdvOnAllCats"
    Const ITEMKEY_DashboardContactDetailsOn As String = "mwDetailsOn"
    Const ITEMKEY_DashboardContactLinksOn As String = "mwLinksOn"
    Const ITEMKEY_DashboardPanel1 As String = "mwPanel1"
    Const ITEMKEY_DashboardPanel2 As String = "mwPanel2"
    Const ITEMKEY_NoAutoFormat As String = "NoAutoFormat"
    Const ITEMKEY_Search2Field As String = "Search2Field"
    Const ITEMKEY_FolderGroup As String = "FolderGroup"
    Const ITEMKEY_MailtoItemID As String = "MailtoItemID"
    Const ITEMKEY_SortByCompany As String = "SortByCompany"
    Const ITEMKEY_EditOnDblClick As String = "EditOnDblClick"
    Const ITEMKEY_UseTitle As String = "UseTitle"
    Const ITEMKEY_DateFormatIsDMY As String = "DateFormatIsDMY"
    Const ITEMKEY_PromptOnCloseForm As String = "PromptOnCloseForm"
    Const ITEMKEY_PromptOnFileExit As String = "PromptOnFileExit"
    Const ITEMKEY_CSZFormat As String = "CSZFormat"
    Const ITEMKEY_LocalCountry As String = "LocalCountry"
    Const ITEMKEY_MapUserStreet As String = "MapUserStreet"
    Const ITEMKEY_MapUserCity As String = "MapUserCity"
    Const ITEMKEY_MapUserState As String = "MapUserState"
    Const ITEMKEY_MapUserZip As String = "MapUserZip"
    Const ITEMKEY_MapUserCountry As String = "MapUserCountry"
    Const ITEMKEY_PasteNameFormat As String = "PasteNameFormat"
    Const ITEMKEY_PasteOptions As String = "PasteOptions"
    ''' <summary>
    ''' Prefix for the numbered phrase chunk keys Phrase1, Phrase2 and so on. GetSettings matches it
    ''' with StartsWith in its Case Else, so another key starting with this text would be taken for
    ''' a chunk unless it gets its own Case earlier.
    ''' </summary>
    Const ITEMKEY_Phrase As String = "Phrase"
    Const ITEMKEY_EmWebsiteID As String = "EmWebsiteID"
    Const ITEMKEY_EmSendWizSkipHowTo As String = "EmSendWizSkipHowTo"


    '///////////////////////////////////////////////////////////////////////////////
    ' accPBUserTopic_Settings

    Private msUserID As String
    ''' <summary>
    ''' Has no twin and is never saved as a setting; it is the user key sent with every request.
    ''' Assigning it reloads nothing, so call GetSettings after setting it.
    ''' </summary>
    Public Property UserID() As String
        Get
            Return (msUserID)
        End Get
        Set(ByVal vData As String)
            ' StrComp with CompareMethod.Text ignores letter case, so a value that differs only in
            ' case counts as equal and is neither stored nor flagged.
            If StrComp(msUserID, vData, CompareMethod.Text) <> 0 Then 'If different
                ' A value AccGuidHelper rejects is dropped without an error, and the previous ID
                ' stays in place.
                If AccGuidHelper.IsValidGuid(vData, "B") Then
                    msUserID = vData
                    IsChanged = True
                End If
            End If
        End Set
    End Property

    ' ---------------------    AutoSearch    ----------------------
    Protected Enum AutoSearch_Enum
        ''' <summary>
        ''' Stored as its integer value. SaveSettingLongPos sends AtoZ (0) as an empty string, and
        ''' Val reads that back as 0. The default after SetDefaultSettings is All.
        ''' </summary>
        AtoZ = 0
        All = 1
        None = 2
    End Enum
    ''' <summary>
    ''' Pending value. The _old twin below holds the last server value, and SaveSettings writes the
    ''' item only while the two differ.
    ''' </summary>
    Private miAutoSearch As AutoSearch_Enum
    Private miAutoSearch_old As AutoSearch_Enum
    Const AutoSearch_Max As Integer = 2     ' maximum Enum value for validation check


    ''' <summary>
    ''' Protected, so outside code changes it only through the Set methods below, and each of those
    ''' passes a defined member.
    ''' </summary>
    Protected Property AutoSearch() As AutoSearch_Enum
        Get
            Return miAutoSearch
        End Get
        Set(ByVal vData As AutoSearch_Enum)
            If miAutoSearch <> vData Then
                ' The parameter is typed as the enum, but any integer can be cast to it. An
                ' out-of-range value such as CType(5, AutoSearch_Enum) is rejected here with no
                ' error and no change flag.
                If CInt(vData) >= 0 And CInt(vData) <= AutoSearch_Max Then
                    IsChanged = True
                    miAutoSearch = vData
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' There is no test for AtoZ; AtoZ is the state in which both of these functions return False.
    ''' </summary>
    Public Function IsAutoSearch_All() As Boolean
        Return (AutoSearch = AutoSearch_Enum.All)
    End Function
    Public Function IsAutoSearch_None() As Boolean
        Return (AutoSearch = AutoSearch_Enum.None)
    End Function
    ''' <summary>
    ''' Each Set method goes through the property, so the range check and the change flag apply.
    ''' Setting the value it already holds does nothing.
    ''' </summary>
    Public Sub SetAutoSearch_AtoZ()
        AutoSearch = AutoSearch_Enum.AtoZ
    End Sub
    Public Sub SetAutoSearch_All()
        AutoSearch = AutoSearch_Enum.All
    End Sub
    Public Sub SetAutoSearch_None()
        AutoSearch = AutoSearch_Enum.None
    End Sub

    ' ---------------------    SearchInFolder    ----------------------
    Protected Enum SearchInFolder_Enum
        ''' <summary>
        ''' The default after SetDefaultSettings is AllContacts.
        ''' </summary>
        Current = 0
        MyPhoneBook = 1
        AllContacts = 2
    End Enum
    Private miSearchInFolder As SearchInFolder_Enum
    Private miSearchInFolder_old As SearchInFolder_Enum
    Const SearchInFolder_Max As Integer = 2     ' maximum Enum value for validation check

    Protected Property SearchInFolder() As SearchInFolder_Enum
        Get
            Return (miSearchInFolder)
        End Get
        Set(ByVal vData As SearchInFolder_Enum)

            If miSearchInFolder <> vData Then
                If CInt(vData) >= 0 And CInt(vData) <= SearchInFolder_Max Then
                    IsChanged = True
                    miSearchInFolder = vData
                End If
            End If
        End Set
    End Property
    Public Function IsSearchInFolder_Current() As Boolean
        Return (SearchInFolder = SearchInFolder_Enum.Current)
    End Function
    Public Function IsSearchInFolder_MyPhoneBook() As Boolean
        Return (SearchInFolder = SearchInFolder_Enum.MyPhoneBook)
    End Function
    Public Function IsSearchInFolder_AllContacts() As Boolean
        Return (SearchInFolder = SearchInFolder_Enum.AllContacts)
    End Function
    Public Sub SetSearchInFolder_Current()
        SearchInFolder = SearchInFolder_Enum.Current
    End Sub
    Public Sub SetSearchInFolder_MyPhoneBook()
        SearchInFolder = SearchInFolder_Enum.MyPhoneBook
    End Sub
    Public Sub SetSearchInFolder_AllContacts()
        SearchInFolder = SearchInFolder_Enum.AllContacts
    End Sub

    ' ---------------------    StartCalendar    ----------------------
    Protected Enum StartCalendar_Enum
        ''' <summary>
        ''' The default after SetDefaultSettings is Never.
        ''' </summary>
        Never = 0
        AlwaysNormal = 1
        AlwaysMin = 2
    End Enum
    Private miStartCalendar As StartCalendar_Enum
    Private miStartCalendar_old As StartCalendar_Enum
    Const StartCalendar_Max As Integer = 2     ' maximum Enum value for validation check

    Protected Property StartCalendar() As StartCalendar_Enum
        Get
            Return (miStartCalendar)
        End Get
        Set(ByVal vData As StartCalendar_Enum)
            If miStartCalendar <> vData Then
                If CInt(vData) >= 0 And CInt(vData) <= StartCalendar_Max Then
                    IsChanged = True
                    miStartCalendar = vData
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' Never has no test function; it is the state in which both of these return False.
    ''' </summary>
    Public Function IsStartCalendar_AlwaysNormal() As Boolean
        Return (StartCalendar = StartCalendar_Enum.AlwaysNormal)
    End Function
    Public Function IsStartCalendar_AlwaysMin() As Boolean
        Return (StartCalendar = StartCalendar_Enum.AlwaysMin)
    End Function
    Public Sub SetStartCalendar_Never()
        StartCalendar = StartCalendar_Enum.Never
    End Sub
    Public Sub SetStartCalendar_AlwaysNormal()
        StartCalendar = StartCalendar_Enum.AlwaysNormal
    End Sub
    Public Sub SetStartCalendar_AlwaysMin()
        StartCalendar = StartCalendar_Enum.AlwaysMin
    End Sub

    '---------------------    StartIXRERIA    ----------------------
    Protected Enum StartIxreria_Enum
        ''' <summary>
        ''' The default after SetDefaultSettings is Always.
        ''' </summary>
        Never = 0
        Always = 1
    End Enum
    Private miStartIxreria As StartIxreria_Enum
    Private miStartIxreria_old As StartIxreria_Enum
    Const StartIXRERIA_Max As Integer = 1     ' maximum Enum value for validation check

    Protected Property StartIXRERIA() As StartIxreria_Enum
        Get
            Return (miStartIxreria)
        End Get
        Set(ByVal vData As StartIxreria_Enum)
            If miStartIxreria <> vData Then
                If CInt(vData) >= 0 And CInt(vData) <= StartIXRERIA_Max Then
                    IsChanged = True
                    miStartIxreria = vData
                End If
            End If
        End Set
    End Property
    Public Function IsStartIXRERIA_Always() As Boolean
        Return (StartIXRERIA = StartIxreria_Enum.Always)
    End Function
    Public Sub SetStartIXRERIA_Never()
        StartIXRERIA = StartIxreria_Enum.Never
    End Sub
    Public Sub SetStartIXRERIA_Always()
        StartIXRERIA = StartIxreria_Enum.Always
    End Sub

    '---------------------   Updates   ----------------------
    Protected Enum Updates_Enum
        ''' <summary>
        ''' The default after SetDefaultSettings is Every2Weeks. Never is the state in which
        ''' IsUpdates_Every2Weeks returns False.
        ''' </summary>
        Never = 0
        Every2Weeks = 1
    End Enum
    Private miUpdates As Updates_Enum
    Private miUpdates_old As Updates_Enum
    Const Updates_Max As Integer = 1     ' maximum Enum value for validation check

    Protected Property Updates() As Updates_Enum
        Get
            Return (miUpdates)
        End Get
        Set(ByVal vData As Updates_Enum)
            If miUpdates <> vData Then
                If CInt(vData) >= 0 And CInt(vData) <= Updates_Max Then
                    IsChanged = True
                    miUpdates = vData
                End If
            End If
        End Set
    End Property
    Public Function IsUpdates_Every2Weeks() As Boolean
        Return (Updates = Updates_Enum.Every2Weeks)
    End Function
    Public Sub SetUpdates_Never()
        Updates = Updates_Enum.Never
    End Sub
    Public Sub SetUpdates_Every2Weeks()
        Updates = Updates_Enum.Every2Weeks
    End Sub

    '---------------------   NoAllContacts   ----------------------
    Private mbNoAllContacts As Boolean
    ''' <summary>
    ''' Stored under the key "NoEnt", with True saved as "1" and False as an empty string.
    ''' </summary>
    Private mbNoAllContacts_old As Boolean

    ''' <summary>
    ''' Boolean setters need no validation; only a real change raises IsChanged.
    ''' </summary>
    Public Property NoAllContacts() As Boolean
        Get
            Return (mbNoAllContacts)
        End Get
        Set(ByVal vData As Boolean)
            If mbNoAllContacts <> vData Then
                IsChanged = True
                mbNoAllContacts = vData
            End If
        End Set
    End Property

    '---------------------   NoDropPrompt  ----------------------
    Private mbNoDropPrompt As Boolean
    Private mbNoDropPrompt_old As Boolean

    ''' <summary>
    ''' Defaults to False and is stored as "1" or an empty string, like every boolean here.
    ''' </summary>
    Public Property NoDropPrompt() As Boolean
        Get
            Return (mbNoDropPrompt)
        End Get
        Set(ByVal vData As Boolean)
            If mbNoDropPrompt <> vData Then
                IsChanged = True
                mbNoDropPrompt = vData
            End If
        End Set
    End Property

    '---------------------   StartUpSearch   ----------------------
    Private mbStartUpSearch As Boolean
    Private mbStartUpSearch_old As Boolean

    ''' <summary>
    ''' Defaults to False.
    ''' </summary>
    Public Property StartUpSearch() As Boolean
        Get
            Return (mbStartUpSearch)
        End Get
        Set(ByVal vData As Boolean)
            If mbStartUpSearch <> vData Then
                IsChanged = True
                mbStartUpSearch = vData
            End If
        End Set
    End Property

    '---------------------    StartUpFolderType    ----------------------
    Protected Enum StartupFolderType_Enum
        ''' <summary>
        ''' Chooses what StartUpGetFolderID returns. MyPhoneBook ignores both stored IDs,
        ''' LastFolderID uses StartUpLastFolderID, and FolderID uses StartUpFolderID.
        ''' </summary>
        MyPhoneBook = 0
        LastFolderID = 1
        FolderID = 2
    End Enum
    Private miStartUpFolderType As StartupFolderType_Enum
    Private miStartUpFolderType_old As StartupFolderType_Enum
    ''' <summary>
    ''' Only GetSettings uses this bound. The setter below has no range check, while the public Set
    ''' methods pass only defined members.
    ''' </summary>
    Const StartupFolderType_Max As Integer = 2

    Protected Property StartUpFolderType() As StartupFolderType_Enum
        Get
            Return (miStartUpFolderType)
        End Get
        Set(ByVal vData As StartupFolderType_Enum)
            If miStartUpFolderType <> vData Then
                IsChanged = True
                miStartUpFolderType = vData
            End If
        End Set
    End Property

    ''' <summary>
    ''' There is no test for MyPhoneBook; it is the state in which both of these return False.
    ''' </summary>
    Public Function IsStartUpFolderType_FolderID() As Boolean
        Return (StartUpFolderType = StartupFolderType_Enum.FolderID)
    End Function

    Public Function IsStartUpFolderType_LastFolderID() As Boolean
        Return (StartUpFolderType = StartupFolderType_Enum.LastFolderID)
    End Function

    Public Sub SetStartUpFolderType_MyPhoneBook()
        StartUpFolderType = StartupFolderType_Enum.MyPhoneBook
    End Sub

    Public Sub SetStartUpFolderType_FolderID()
        StartUpFolderType = StartupFolderType_Enum.FolderID
    End Sub

    Public Sub SetStartUpFolderType_LastFolderID()
        StartUpFolderType = StartupFolderType_Enum.LastFolderID
    End Sub

    '---------------------    StartUpFolderID    ----------------------
    Private msStartUpFolderID As String
    Private msStartUpFolderID_old As String
    ''' <summary>
    ''' An empty ID makes StartUpGetFolderID fall back to the phone book root, even when the type is
    ''' FolderID.
    ''' </summary>
    Public Property StartUpFolderID() As String
        Get
            Return (msStartUpFolderID)
        End Get
        Set(ByVal vData As String)
            ' VB string comparison treats Nothing and "" as equal, so assigning Nothing over "" is
            ' not a change. This holds for every string setter here.
            If msStartUpFolderID <> vData Then
                IsChanged = True
                msStartUpFolderID = vData
            End If
        End Set
    End Property

    '---------------------    StartUpLastFolderID    ----------------------
    Private msStartUpLastFolderID As String
    Private msStartUpLastFolderID_old As String
    ''' <summary>
    ''' The same root fallback applies when the type is LastFolderID and this ID is empty.
    ''' </summary>
    Public Property StartUpLastFolderID() As String
        Get
            Return (msStartUpLastFolderID)
        End Get
        Set(ByVal vData As String)
            If msStartUpLastFolderID <> vData Then
                IsChanged = True
                msStartUpLastFolderID = vData
            End If
        End Set
    End Property

    '---------------------    StartUpGetFolderID    ----------------------

    Public ReadOnly Property StartUpGetFolderID() As String
        Get
            ' With On Error Resume Next, a failure, for example inside AccFolderUniqueID, skips
            ' that statement instead of raising. The result is then whatever was assigned before
            ' the failure, either "" or a stored ID.
            On Error Resume Next
            StartUpGetFolderID = ""

            ' Reads the field, not the property. MyPhoneBook matches no Case, so the result stays
            ' empty and drops to the root below.
            Select Case miStartUpFolderType
                Case StartupFolderType_Enum.LastFolderID
                    StartUpGetFolderID = msStartUpLastFolderID

                Case StartupFolderType_Enum.FolderID
                    StartUpGetFolderID = msStartUpFolderID
            End Select

            ' Example: with type FolderID and msStartUpFolderID = "", the length is 0, so the root
            ' ID derived from msUserID is returned. With no UserID set, msUserID is "" and that is
            ' what the helper receives.
            If Len(StartUpGetFolderID) = 0 Then
                StartUpGetFolderID = AccFolderUniqueID.MyPBRootUniqueID(msUserID)
            End If

        End Get
    End Property

    '---------------------    FastSearch   ----------------------
    Private mbFastSearch As Boolean
    ''' <summary>
    ''' Defaults to True. A stored empty value reads as False, so once False is saved it stays False
    ''' after reload.
    ''' </summary>
    Private mbFastSearch_old As Boolean

    Public Property FastSearch() As Boolean
        Get
            Return (mbFastSearch)
        End Get
        Set(ByVal vData As Boolean)
            If mbFastSearch <> vData Then
                IsChanged = True
                mbFastSearch = vData
            End If
        End Set
    End Property

    '---------------------    NoAutoFormat    ----------------------
    Private mbNoAutoFormat As Boolean
    Private mbNoAutoFormat_old As Boolean

    Public Property NoAutoFormat() As Boolean
        Get
            Return (mbNoAutoFormat)
        End Get
        Set(ByVal vData As Boolean)
            If mbNoAutoFormat <> vData Then
                IsChanged = True
                mbNoAutoFormat = vData
            End If
        End Set
    End Property

    '---------------------    AdvSearch    ----------------------
    Private mbAdvSearch As Boolean
    Private mbAdvSearch_old As Boolean

    ''' <summary>
    ''' AdvSearch, AdvOrSearch and AdvMultiCats are independent flags, each saved as its own item.
    ''' No code here keeps them consistent with one another.
    ''' </summary>
    Public Property AdvSearch() As Boolean
        Get
            Return (mbAdvSearch)
        End Get
        Set(ByVal vData As Boolean)
            If mbAdvSearch <> vData Then
                IsChanged = True
                mbAdvSearch = vData
            End If
        End Set
    End Property

    '---------------------    AdvOrSearch   ----------------------
    Private mbAdvOrSearch As Boolean
    Private mbAdvOrSearch_old As Boolean

    Public Property AdvOrSearch() As Boolean
        Get
            Return (mbAdvOrSearch)
        End Get
        Set(ByVal vData As Boolean)
            If mbAdvOrSearch <> vData Then
                IsChanged = True
                mbAdvOrSearch = vData
            End If
        End Set
    End Property

    '---------------------    AdvMultiCats    ----------------------
    Private mbAdvMultiCats As Boolean
    Private mbAdvMultiCats_old As Boolean

    Public Property AdvMultiCats() As Boolean
        Get
            Return (mbAdvMultiCats)
        End Get
        Set(ByVal vData As Boolean)
            If mbAdvMultiCats <> vData Then
                IsChanged = True
                mbAdvMultiCats = vData
            End If
        End Set
    End Property

    '---------------------    AdvOnAllCats  ----------------------
    Private miAdvOnAllCats As Integer
    Private miAdvOnAllCats_old As Integer

    ''' <summary>
    ''' An Integer, not an enum, and the setter accepts any value. GetSettings maps only the exact
    ''' texts "1" and "2" and reads anything else as 0.
    ''' </summary>
    Public Property AdvOnAllCats() As Integer
        Get
            Return (miAdvOnAllCats)
        End Get
        Set(ByVal vData As Integer)
            If miAdvOnAllCats <> vData Then
                IsChanged = True
                miAdvOnAllCats = vData
            End If
        End Set
    End Property

    '---------------------    DashboardContactDetailsOn   ----------------------
    Private mbDashboardContactDetailsOn As Boolean
    Private mbDashboardContactDetailsOn_old As Boolean

    ''' <summary>
    ''' Stored under the key "mwDetailsOn"; defaults to False.
    ''' </summary>
    Public Property DashboardContactDetailsOn() As Boolean
        Get
            Return (mbDashboardContactDetailsOn)
        End Get
        Set(ByVal vData As Boolean)
            If mbDashboardContactDetailsOn <> vData Then
                IsChanged = True
                mbDashboardContactDetailsOn = vData
            End If
        End Set
    End Property

    '---------------------    DashboardContactLinksOn   ----------------------
    Private mbDashboardContactLinksOn As Boolean
    Private mbDashboardContactLinksOn_old As Boolean

    Public Property DashboardContactLinksOn() As Boolean
        Get
            Return (mbDashboardContactLinksOn)
        End Get
        Set(ByVal vData As Boolean)
            If mbDashboardContactLinksOn <> vData Then
                IsChanged = True
                mbDashboardContactLinksOn = vData
            End If
        End Set
    End Property

    '---------------------    DashboardPanel2 ----------------------
    Private msDashboardPanel2 As String
    Private msDashboardPanel2_old As String

    ''' <summary>
    ''' Read and saved untrimmed, unlike most string settings here; defaults to "contactnotes".
    ''' </summary>
    Public Property DashboardPanel2() As String
        Get
            Return (msDashboardPanel2)
        End Get
        Set(ByVal vData As String)
            If msDashboardPanel2 <> vData Then
                IsChanged = True
                msDashboardPanel2 = vData
            End If
        End Set
    End Property

    '---------------------    DashboardPanel1 ----------------------
    Private msDashboardPanel1 As String
    Private msDashboardPanel1_old As String

    ''' <summary>
    ''' Read and saved untrimmed; defaults to "contactdatasheet".
    ''' </summary>
    Public Property DashboardPanel1() As String
        Get
            Return (msDashboardPanel1)
        End Get
        Set(ByVal vData As String)
            If msDashboardPanel1 <> vData Then
                IsChanged = True
                msDashboardPanel1 = vData
            End If
        End Set
    End Property

    '---------------------    HTMLSheetDataOwnerUid ----------------------
    Private msHtmlSheetDataOwnerUid As String  'default to   If not set then msUserID
    ''' <summary>
    ''' Memory only: it has no twin and no item key, and neither GetSettings nor SaveSettings
    ''' touches it, yet its setter still raises IsChanged. SetDefaultSettings copies msUserID into
    ''' it, which is "" at construction and the current ID once GetSettings runs with a valid ID.
    ''' </summary>
    Public Property HTMLSheetDataOwnerUid() As String
        Get
            Return (msHtmlSheetDataOwnerUid)
        End Get
        Set(ByVal vData As String)
            If msHtmlSheetDataOwnerUid <> vData Then
                IsChanged = True
                msHtmlSheetDataOwnerUid = vData
            End If
        End Set
    End Property

    '---------------------    HTMLActionUid ----------------------
    Private msHtmlActionUid As String  'default to   If not set then msUserID
    ''' <summary>
    ''' Same lifecycle as HTMLSheetDataOwnerUid: memory only, and reset to msUserID by
    ''' SetDefaultSettings.
    ''' </summary>
    Public Property HTMLActionUid() As String
        Get
            Return (msHtmlActionUid)
        End Get
        Set(ByVal vData As String)
            If msHtmlActionUid <> vData Then
                IsChanged = True
                msHtmlActionUid = vData
            End If
        End Set
    End Property

    '---------------------    HTMLPanelID ----------------------
    Private msHTMLPanelID As String
    ''' <summary>
    ''' Memory only, and reset to "" by SetDefaultSettings, so each GetSettings call with a valid ID
    ''' clears it.
    ''' </summary>
    Public Property HTMLPanelID() As String
        Get
            Return (msHTMLPanelID)
        End Get
        Set(ByVal vData As String)
            If msHTMLPanelID <> vData Then
                IsChanged = True
                msHTMLPanelID = vData
            End If
        End Set
    End Property

    '---------------------    Search2Field ----------------------
    Private msSearch2Field As String
    Private msSearch2Field_old As String

    ''' <summary>
    ''' Trimmed when read; defaults to "Last Name".
    ''' </summary>
    Public Property Search2Field() As String
        Get
            Return (msSearch2Field)
        End Get
        Set(ByVal vData As String)
            If msSearch2Field <> vData Then
                IsChanged = True
                msSearch2Field = vData
            End If
        End Set
    End Property

    '---------------------    FolderGroup ----------------------
    Private msFolderGroup As String
    Private msFolderGroup_old As String

    ''' <summary>
    ''' Trimmed when read; defaults to "Show My Folders".
    ''' </summary>
    Public Property FolderGroup() As String
        Get
            Return (msFolderGroup)
        End Get
        Set(ByVal vData As String)
            If msFolderGroup <> vData Then
                IsChanged = True
                msFolderGroup = vData
            End If
        End Set
    End Property

    '---------------------    MailtoItemID ----------------------
    Private msMailtoItemID As String
    Private msMailtoItemID_old As String

    ''' <summary>
    ''' Trimmed when read; defaults to "".
    ''' </summary>
    Public Property MailtoItemID() As String
        Get
            Return (msMailtoItemID)
        End Get
        Set(ByVal vData As String)
            If msMailtoItemID <> vData Then
                IsChanged = True
                msMailtoItemID = vData
            End If
        End Set
    End Property

    '---------------------    SortByCompany ----------------------
    Private mbSortByCompany As Boolean
    Private mbSortByCompany_old As Boolean

    Public Property SortByCompany() As Boolean
        Get
            Return (mbSortByCompany)
        End Get
        Set(ByVal vData As Boolean)
            If mbSortByCompany <> vData Then
                IsChanged = True
                mbSortByCompany = vData
            End If
        End Set
    End Property

    '---------------------    EditOnDblClick ----------------------
    Private mbEditOnDblClick As Boolean
    Private mbEditOnDblClick_old As Boolean

    ''' <summary>
    ''' Defaults to True, so a stored empty value is what turns it off after reload.
    ''' </summary>
    Public Property EditOnDblClick() As Boolean
        Get
            Return (mbEditOnDblClick)
        End Get
        Set(ByVal vData As Boolean)
            If mbEditOnDblClick <> vData Then
                IsChanged = True
                mbEditOnDblClick = vData
            End If
        End Set
    End Property

    '---------------------    UseTitle    ----------------------
    Private mbUseTitle As Boolean
    Private mbUseTitle_old As Boolean

    ''' <summary>
    ''' Defaults to True.
    ''' </summary>
    Public Property UseTitle() As Boolean
        Get
            Return (mbUseTitle)
        End Get
        Set(ByVal vData As Boolean)
            If mbUseTitle <> vData Then
                IsChanged = True
                mbUseTitle = vData
            End If
        End Set
    End Property

    '------------------------------------------------------------------------------
    Private mbDateFormatIsDMY As Boolean
    Private mbDateFormatIsDMY_old As Boolean

    ''' <summary>
    ''' Defaults to False, and a missing item or an empty value both read as False.
    ''' </summary>
    Public Property DateFormatIsDMY() As Boolean
        Get
            Return (mbDateFormatIsDMY)
        End Get
        Set(ByVal vData As Boolean)
            If mbDateFormatIsDMY <> vData Then
                IsChanged = True
                mbDateFormatIsDMY = vData
            End If
        End Set
    End Property

    '---------------------    PromptOnCloseForm   ----------------------
    Private mbPromptOnCloseForm As Boolean
    Private mbPromptOnCloseForm_old As Boolean

    ''' <summary>
    ''' Defaults to True.
    ''' </summary>
    Public Property PromptOnCloseForm() As Boolean
        Get
            Return (mbPromptOnCloseForm)
        End Get
        Set(ByVal vData As Boolean)
            If mbPromptOnCloseForm <> vData Then
                IsChanged = True
                mbPromptOnCloseForm = vData
            End If
        End Set
    End Property


    '---------------------    PromptOnFileExit   ----------------------
    Private mbPromptOnFileExit As Boolean
    Private mbPromptOnFileExit_old As Boolean

    ''' <summary>
    ''' Defaults to True.
    ''' </summary>
    Public Property PromptOnFileExit() As Boolean
        Get
            Return (mbPromptOnFileExit)
        End Get
        Set(ByVal vData As Boolean)
            If mbPromptOnFileExit <> vData Then
                IsChanged = True
                mbPromptOnFileExit = vData
            End If
        End Set
    End Property

    '---------------------    CSZFormat   ----------------------
    Private msCSZFormat As String
    Private msCSZFormat_old As String

    ''' <summary>
    ''' GetSettings trims string settings like this one, but the setter stores and saves leading or
    ''' trailing spaces as given, so a value can change by trimming on the next reload.
    ''' </summary>
    Public Property CSZFormat() As String
        Get
            Return (msCSZFormat)
        End Get
        Set(ByVal vData As String)
            If msCSZFormat <> vData Then
                IsChanged = True
                msCSZFormat = vData
            End If
        End Set
    End Property

    '---------------------    LocalCountry   ----------------------
    Private msLocalCountry As String
    Private msLocalCountry_old As String

    ''' <summary>
    ''' Trimmed when read; defaults to "".
    ''' </summary>
    Public Property LocalCountry() As String
        Get
            Return (msLocalCountry)
        End Get
        Set(ByVal vData As String)
            If msLocalCountry <> vData Then
                IsChanged = True
                msLocalCountry = vData
            End If
        End Set
    End Property

    '---------------------   MapUserStreet   -------------------
    Private msMapUserStreet As String
    Private msMapUserStreet_old As String

    ''' <summary>
    ''' The five MapUser fields are saved as separate items, each only when it changed. A save that
    ''' fails partway can therefore leave the stored address partly updated.
    ''' </summary>
    Public Property MapUserStreet() As String
        Get
            Return (msMapUserStreet)
        End Get
        Set(ByVal vData As String)
            If msMapUserStreet <> vData Then
                IsChanged = True
                msMapUserStreet = vData
            End If
        End Set
    End Property

    '---------------------    MapUserCity    -------------------
    Private msMapUserCity As String
    Private msMapUserCity_old As String

    Public Property MapUserCity() As String
        Get
            Return (msMapUserCity)
        End Get
        Set(ByVal vData As String)
            If msMapUserCity <> vData Then
                IsChanged = True
                msMapUserCity = vData
            End If
        End Set
    End Property

    '---------------------    MapUserState    -------------------
    Private msMapUserState As String
    Private msMapUserState_old As String

    Public Property MapUserState() As String
        Get
            Return (msMapUserState)
        End Get
        Set(ByVal vData As String)
            If msMapUserState <> vData Then
                IsChanged = True
                msMapUserState = vData
            End If
        End Set
    End Property

    '---------------------    MapUserZip   ----------------------
    Private msMapUserZip As String
    Private msMapUserZip_old As String

    Public Property MapUserZip() As String
        Get
            Return (msMapUserZip)
        End Get
        Set(ByVal vData As String)
            If msMapUserZip <> vData Then
                IsChanged = True
                msMapUserZip = vData
            End If
        End Set
    End Property

    '---------------------    MapUserCountry   ----------------------
    Private msMapUserCountry As String
    Private msMapUserCountry_old As String

    Public Property MapUserCountry() As String
        Get
            Return (msMapUserCountry)
        End Get
        Set(ByVal vData As String)
            If msMapUserCountry <> vData Then
                IsChanged = True
                msMapUserCountry = vData
            End If
        End Set
    End Property

    '---------------------    PasteNameFormat   ----------------------
    Private msPasteNameFormat As String
    Private msPasteNameFormat_old As String

    ''' <summary>
    ''' Defaults to "&lt;FULL NAME&gt;"; trimmed when read.
    ''' </summary>
    Public Property PasteNameFormat() As String
        Get
            Return (msPasteNameFormat)
        End Get
        Set(ByVal vData As String)
            If msPasteNameFormat <> vData Then
                IsChanged = True
                msPasteNameFormat = vData
            End If
        End Set
    End Property

    '---------------------    PasteOptions   ----------------------
    Private msPasteOptions As String
    Private msPasteOptions_old As String

    ''' <summary>
    ''' Trimmed when read; defaults to "".
    ''' </summary>
    Public Property PasteOptions() As String
        Get
            Return (msPasteOptions)
        End Get
        Set(ByVal vData As String)
            If msPasteOptions <> vData Then
                IsChanged = True
                msPasteOptions = vData
            End If
        End Set
    End Property

    '---------------------    Phrases   ----------------------
    Private msPhrases As String
    Private msPhrases_old As String

    ''' <summary>
    ''' One text in memory, stored as chunks of up to 250 characters under Phrase1, Phrase2 and so
    ''' on. SaveSettings splits it, and GetSettings joins the chunks back together.
    ''' </summary>
    Public Property Phrases() As String
        Get
            Return (msPhrases)
        End Get
        Set(ByVal vData As String)
            If msPhrases <> vData Then
                IsChanged = True
                msPhrases = vData
            End If
        End Set
    End Property

    ''' <summary>
    ''' Count of phrase chunk items taken to exist on the server. SaveSettings deletes chunk keys
    ''' from the new count up to this one. SetDefaultSettings does not reset it, so it stays 0 until
    ''' GetSettings reads a settings list.
    ''' </summary>
    Private miPhraseSize_old As Integer

    '---------------------    EmWebsiteID   ----------------------
    Private msEmWebsiteID As String
    Private msEmWebsiteID_old As String

    ''' <summary>
    ''' Read and saved untrimmed.
    ''' </summary>
    Public Property EmWebsiteID() As String
        Get
            Return (msEmWebsiteID)
        End Get
        Set(ByVal vData As String)
            If msEmWebsiteID <> vData Then
                msEmWebsiteID = vData
                IsChanged = True
            End If
        End Set
    End Property

    '---------------------    EmSendWizSkipHowTo   ----------------------
    Private mbEmSendWizSkipHowTo As Boolean
    Private mbEmSendWizSkipHowTo_old As Boolean

    ''' <summary>
    ''' Defaults to False.
    ''' </summary>
    Public Property EmSendWizSkipHowTo() As Boolean
        Get
            Return (mbEmSendWizSkipHowTo)
        End Get
        Set(ByVal vData As Boolean)
            If mbEmSendWizSkipHowTo <> vData Then
                mbEmSendWizSkipHowTo = vData
                IsChanged = True
            End If
        End Set
    End Property

    '-----------------------------------------------------------------------------------
    'constructor/destructor
    '-----------------------------------------------------------------------------------
    Public Sub New()
        ' Starts with an empty ID, so the HTML owner IDs default to "" until GetSettings runs with
        ' a valid ID.
        msUserID = ""
        ' Defaults set each value and its twin together, so a new instance has nothing to save.
        SetDefaultSettings()
    End Sub

    ''----------------------------
    Private Sub SetDefaultSettings()
        ' On Error Resume Next lets the remaining defaults run if an assignment fails; every
        ' statement below is a plain field assignment.
        On Error Resume Next

        ' Setting each value and its twin together means SaveSettings sees no difference for any
        ' field right after this. IsChanged is not touched here; GetSettings clears it afterwards.
        miAutoSearch = AutoSearch_Enum.All
        miAutoSearch_old = miAutoSearch
        miSearchInFolder = SearchInFolder_Enum.AllContacts
        miSearchInFolder_old = miSearchInFolder
        miStartCalendar = StartCalendar_Enum.Never
        miStartCalendar_old = miStartCalendar
        miStartIxreria = StartIxreria_Enum.Always
        miStartIxreria_old = miStartIxreria
        miUpdates = Updates_Enum.Every2Weeks
        miUpdates_old = miUpdates

        mbNoAllContacts = False
        mbNoAllContacts_old = False

        mbNoDropPrompt = False
        mbNoDropPrompt_old = False

        mbStartUpSearch = False
        mbStartUpSearch_old = False

        miStartUpFolderType = StartupFolderType_Enum.MyPhoneBook
        miStartUpFolderType_old = miStartUpFolderType

        msStartUpFolderID = ""
        msStartUpFolderID_old = ""

        msStartUpLastFolderID = ""
        msStartUpLastFolderID_old = ""

        mbFastSearch = True
        mbFastSearch_old = True

        mbNoAutoFormat = False
        mbNoAutoFormat_old = False

        mbAdvSearch = False
        mbAdvSearch_old = False

        mbAdvOrSearch = False
        mbAdvOrSearch_old = False

        mbAdvMultiCats = False
        mbAdvMultiCats_old = False

        miAdvOnAllCats = 0
        miAdvOnAllCats_old = 0

        mbDashboardContactDetailsOn = False
        mbDashboardContactDetailsOn_old = False

        mbDashboardContactLinksOn = False
        mbDashboardContactLinksOn_old = False

        msDashboardPanel2 = "contactnotes"
        msDashboardPanel2_old = msDashboardPanel2

        msDashboardPanel1 = "contactdatasheet"
        msDashboardPanel1_old = msDashboardPanel1

        ' Copies the current msUserID: "" when called from New, and the validated ID when called
        ' from GetSettings.
        msHtmlActionUid = msUserID

        msHtmlSheetDataOwnerUid = msUserID

        msHTMLPanelID = ""

        msSearch2Field = "Last Name"
        msSearch2Field_old = msSearch2Field

        msFolderGroup = "Show My Folders"
        msFolderGroup_old = msFolderGroup

        msMailtoItemID = ""
        msMailtoItemID_old = msMailtoItemID

        mbSortByCompany = False
        mbSortByCompany_old = mbSortByCompany

        mbEditOnDblClick = True
        mbEditOnDblClick_old = mbEditOnDblClick

        mbUseTitle = True
        mbUseTitle_old = mbUseTitle

        mbDateFormatIsDMY = False
        mbDateFormatIsDMY_old = mbDateFormatIsDMY

        mbPromptOnCloseForm = True
        mbPromptOnCloseForm_old = mbPromptOnCloseForm

        mbPromptOnFileExit = True
        mbPromptOnFileExit_old = mbPromptOnFileExit

        msCSZFormat = ""
        msCSZFormat_old = msCSZFormat

        msLocalCountry = ""
        msLocalCountry_old = msLocalCountry

        msMapUserStreet = ""
        msMapUserStreet_old = msMapUserStreet

        msMapUserCity = ""
        msMapUserCity_old = msMapUserCity

        msMapUserState = ""
        msMapUserState_old = msMapUserState

        msMapUserZip = ""
        msMapUserZip_old = msMapUserZip

        msMapUserCountry = ""
        msMapUserCountry_old = msMapUserCountry

        msPasteNameFormat = "<FULL NAME>"
        msPasteNameFormat_old = msPasteNameFormat

        msPasteOptions = ""
        msPasteOptions_old = msPasteOptions

        ' Must start empty, because GetSettings appends the loaded chunks to it.
        msPhrases = ""
        msPhrases_old = msPhrases

        msEmWebsiteID = ""
        msEmWebsiteID_old = ""

        mbEmSendWizSkipHowTo = False
        mbEmSendWizSkipHowTo_old = False
    End Sub

    ''--------------------------------------------------------------------------------
    'read from server
    ''--------------------------------------------------------------------------------
    Public Function GetSettings() As Integer
        ' Replaces every persisted value with the defaults, overlaid by what the server lists for
        ' this user. Unsaved edits are discarded, and each twin is set to the loaded value so
        ' nothing counts as pending. A key missing on the server keeps its default.
        Dim errString As String = ""
        Dim Retval As Integer
        ' Highest phrase chunk number seen, which is also the length of the chunk array.
        Dim lPhraseSize As Integer

        Try
            Dim lTempVal As Integer
            Dim alTemp() As String = Nothing

            'check if the UserID is set
            If Not AccGuidHelper.IsValidGuidAndNotNullGuid(msUserID, "B") Then
                ' With a bad ID, the defaults are not applied and the request is skipped, so the
                ' current values stay as they were. IsChanged is still cleared below.
                Retval = -133 'Invalid UserID
                errString = "Invalid UserID"
            Else
                'first set all variable to the default value
                SetDefaultSettings()
            End If

            'now read all settings
            Dim apiHeaderSettings As List(Of DorvaZa.HeaderSetting.HeaderSettingItem) = Nothing
            If Retval = 0 Then
                ' Lists every item of topic "uSet" for msUserID in one call. aid and sid come from
                ' the global ApiCredentials, and tzid is the local time zone ID.
                Dim request = New DorvaZa.HeaderSetting.GetListRequest With {
                    .aid = ApiCredentials.gApiAid,
                    .sid = ApiCredentials.gApiSid,
                    .tzid = TimeZoneInfo.Local.Id,
                    .UserID = msUserID,
                    .Topic = accPBUserTopic_Settings
                }
                ' A non-zero DoAction result means the HTTP call failed, and its HttpError message
                ' becomes ErrorDescription.
                Dim getListAction = New OaApiClient.HeaderSetting.GetList(ApiHttpClient.gApiHttpClient)
                If getListAction.DoAction(request) <> 0 Then
                    errString = getListAction.HttpError.Message
                    Retval = -101 'TTAPI HTTP Error
                Else
                    ' ResultObject is read only after DoAction reports success.
                    Dim result = getListAction.ResultObject
                    ' A denial flagged together with NotFound is not treated as an error: the list
                    ' is used as returned, and if it is Nothing the defaults stand.
                    If result.PermissionDenied AndAlso Not result.NotFound Then
                        errString = "Permission denied"
                        Retval = -102 'Permission denied
                    Else
                        ' May be Nothing, and the check below then skips the loop entirely.
                        apiHeaderSettings = result.HeaderSettings
                    End If
                End If
            End If

            If Retval = 0 AndAlso apiHeaderSettings IsNot Nothing Then

                ' Items are applied in list order, so if a key occurs twice the later item wins.
                For Each headerSetting As DorvaZa.HeaderSetting.HeaderSettingItem In apiHeaderSettings
                    Dim ItemValue As String = headerSetting.ItemValue
                    ' Null or empty values become "", so Equals, Trim and Val below never see
                    ' Nothing.
                    If String.IsNullOrEmpty(ItemValue) Then
                        ItemValue = ""
                    End If

                    Select Case headerSetting.ItemKey

                        Case ITEMKEY_AutoSearch
                            ' Val reads a leading number and ignores the rest, so "2x" gives 2 and
                            ' "x" gives 0. CInt rounds, so "1.6" gives 2. A number beyond Integer
                            ' range, such as "1e20", throws an OverflowException, which is caught
                            ' below as -199.
                            lTempVal = CInt(Val(ItemValue))
                            ' An out-of-range number such as "7" keeps the default, and the twin
                            ' is then set to that default.
                            If lTempVal >= 0 And lTempVal <= AutoSearch_Max Then
                                miAutoSearch = CType(lTempVal, AutoSearch_Enum)
                            End If
                            ' The twin follows the field in every case, so loaded values never
                            ' count as pending.
                            miAutoSearch_old = miAutoSearch

                        Case ITEMKEY_NoAllContacts
                            ' Only the exact text "1" is True; "true", "01" and " 1" all read as
                            ' False.
                            mbNoAllContacts = ItemValue.Equals("1")
                            mbNoAllContacts_old = mbNoAllContacts

                        Case ITEMKEY_NoDropPrompt
                            mbNoDropPrompt = ItemValue.Equals("1")
                            mbNoDropPrompt_old = mbNoDropPrompt

                        Case ITEMKEY_StartUpSearch
                            mbStartUpSearch = ItemValue.Equals("1")
                            mbStartUpSearch_old = mbStartUpSearch

                        Case ITEMKEY_StartUpFolderType
                            lTempVal = CInt(Val(ItemValue))
                            If lTempVal >= 0 And lTempVal <= StartupFolderType_Max Then
                                miStartUpFolderType = CType(lTempVal, StartupFolderType_Enum)
                            End If
                            miStartUpFolderType_old = miStartUpFolderType

                        Case ITEMKEY_StartUpFolderID
                            ' Trim removes surrounding white space from the stored ID before it is
                            ' used or compared.
                            msStartUpFolderID = ItemValue.Trim
                            msStartUpFolderID_old = msStartUpFolderID

                        Case ITEMKEY_StartUpLastFolderID
                            msStartUpLastFolderID = ItemValue.Trim
                            msStartUpLastFolderID_old = msStartUpLastFolderID

                        Case ITEMKEY_FastSearch
                            mbFastSearch = ItemValue.Equals("1")
                            mbFastSearch_old = mbFastSearch

                        Case ITEMKEY_NoAutoFormat
                            mbNoAutoFormat = ItemValue.Equals("1")
                            mbNoAutoFormat_old = mbNoAutoFormat

                        Case ITEMKEY_AdvSearch
                            mbAdvSearch = ItemValue.Equals("1")
                            mbAdvSearch_old = mbAdvSearch

                        Case ITEMKEY_AdvOrSearch
                            mbAdvOrSearch = ItemValue.Equals("1")
                            mbAdvOrSearch_old = mbAdvOrSearch

                        Case ITEMKEY_AdvMultiCats
                            mbAdvMultiCats = ItemValue.Equals("1")
                            mbAdvMultiCats_old = mbAdvMultiCats

                        Case ITEMKEY_AdvOnAllCats
                            ' Exact text comparison: "2" gives 2, but "02" or " 2" give 0.
                            If ItemValue = "2" Then
                                miAdvOnAllCats = 2
                            ElseIf ItemValue = "1" Then
                                miAdvOnAllCats = 1
                            Else
                                miAdvOnAllCats = 0
                            End If
                            miAdvOnAllCats_old = miAdvOnAllCats

                        Case ITEMKEY_SearchInFolder
                            lTempVal = CInt(Val(ItemValue))
                            If lTempVal >= 0 And lTempVal <= SearchInFolder_Max Then
                                miSearchInFolder = CType(lTempVal, SearchInFolder_Enum)
                            End If
                            miSearchInFolder_old = miSearchInFolder

                        Case ITEMKEY_StartCalendar
                            lTempVal = CInt(Val(ItemValue))
                            If lTempVal >= 0 And lTempVal <= StartCalendar_Max Then
                                miStartCalendar = CType(lTempVal, StartCalendar_Enum)
                            End If
                            miStartCalendar_old = miStartCalendar

                        Case ITEMKEY_StartIXRERIA
                            lTempVal = CInt(Val(ItemValue))
                            If lTempVal >= 0 And lTempVal <= StartIXRERIA_Max Then
                                miStartIxreria = CType(lTempVal, StartIxreria_Enum)
                            End If
                            miStartIxreria_old = miStartIxreria

                        Case ITEMKEY_Updates
                            lTempVal = CInt(Val(ItemValue))
                            If lTempVal >= 0 And lTempVal <= Updates_Max Then
                                miUpdates = CType(lTempVal, Updates_Enum)
                            End If
                            miUpdates_old = miUpdates

                        Case ITEMKEY_DashboardContactDetailsOn
                            mbDashboardContactDetailsOn = ItemValue.Equals("1")
                            mbDashboardContactDetailsOn_old = mbDashboardContactDetailsOn

                        Case ITEMKEY_DashboardContactLinksOn
                            mbDashboardContactLinksOn = ItemValue.Equals("1")
                            mbDashboardContactLinksOn_old = mbDashboardContactLinksOn

                        Case ITEMKEY_DashboardPanel2
                            ' Taken as stored, without trimming, so the value and its twin match
                            ' the server text exactly.
                            msDashboardPanel2 = ItemValue
                            msDashboardPanel2_old = msDashboardPanel2
                        Case ITEMKEY_DashboardPanel1
                            msDashboardPanel1 = ItemValue
                            msDashboardPanel1_old = msDashboardPanel1

                        Case ITEMKEY_Search2Field
                            msSearch2Field = ItemValue.Trim
                            msSearch2Field_old = msSearch2Field

                        Case ITEMKEY_FolderGroup
                            msFolderGroup = ItemValue.Trim
                            msFolderGroup_old = msFolderGroup

                        Case ITEMKEY_MailtoItemID
                            msMailtoItemID = ItemValue.Trim
                            msMailtoItemID_old = msMailtoItemID

                        Case ITEMKEY_SortByCompany
                            mbSortByCompany = ItemValue.Equals("1")
                            mbSortByCompany_old = mbSortByCompany

                        Case ITEMKEY_EditOnDblClick
                            mbEditOnDblClick = ItemValue.Equals("1")
                            mbEditOnDblClick_old = mbEditOnDblClick

                        Case ITEMKEY_UseTitle
                            mbUseTitle = ItemValue.Equals("1")
                            mbUseTitle_old = mbUseTitle

                        Case ITEMKEY_DateFormatIsDMY
                            mbDateFormatIsDMY = ItemValue.Equals("1")
                            mbDateFormatIsDMY_old = mbDateFormatIsDMY


                        Case ITEMKEY_PromptOnCloseForm
                            mbPromptOnCloseForm = ItemValue.Equals("1")
                            mbPromptOnCloseForm_old = mbPromptOnCloseForm


                        Case ITEMKEY_PromptOnFileExit
                            mbPromptOnFileExit = ItemValue.Equals("1")
                            mbPromptOnFileExit_old = mbPromptOnFileExit

                        Case ITEMKEY_CSZFormat
                            msCSZFormat = ItemValue.Trim
                            msCSZFormat_old = msCSZFormat

                        Case ITEMKEY_LocalCountry
                            msLocalCountry = ItemValue.Trim
                            msLocalCountry_old = msLocalCountry

                        Case ITEMKEY_MapUserStreet
                            msMapUserStreet = ItemValue.Trim
                            msMapUserStreet_old = msMapUserStreet

                        Case ITEMKEY_MapUserCity
                            msMapUserCity = ItemValue.Trim
                            msMapUserCity_old = msMapUserCity

                        Case ITEMKEY_MapUserState
                            msMapUserState = ItemValue.Trim
                            msMapUserState_old = msMapUserState

                        Case ITEMKEY_MapUserZip
                            msMapUserZip = ItemValue.Trim
                            msMapUserZip_old = msMapUserZip

                        Case ITEMKEY_MapUserCountry
                            msMapUserCountry = ItemValue.Trim
                            msMapUserCountry_old = msMapUserCountry

                        Case ITEMKEY_PasteNameFormat
                            msPasteNameFormat = ItemValue.Trim
                            msPasteNameFormat_old = msPasteNameFormat

                        Case ITEMKEY_PasteOptions
                            msPasteOptions = ItemValue.Trim
                            msPasteOptions_old = msPasteOptions

                        Case ITEMKEY_EmWebsiteID
                            ' The value and its twin are both set from the untrimmed text.
                            msEmWebsiteID = ItemValue
                            msEmWebsiteID_old = ItemValue

                        Case ITEMKEY_EmSendWizSkipHowTo
                            mbEmSendWizSkipHowTo = ItemValue.Equals("1")
                            mbEmSendWizSkipHowTo_old = mbEmSendWizSkipHowTo

                        ' Keys that match no Case and do not start with the phrase prefix are
                        ' ignored.
                        Case Else
                            ' The chunk number follows the prefix. For "Phrase12", Mid from
                            ' position 7 gives "12", so this is chunk 12. A key with no number
                            ' reads as 0 and is skipped, as are numbers of 1000 or more.
                            If headerSetting.ItemKey.StartsWith(ITEMKEY_Phrase) Then
                                lTempVal = CInt(Val(Mid(headerSetting.ItemKey, ITEMKEY_Phrase.Length + 1)))
                                If lTempVal > 0 And lTempVal < 1000 Then
                                    ' The array grows to the highest chunk number seen so far,
                                    ' whatever order the chunks arrive in. Slots opened by ReDim
                                    ' Preserve, other than the last one, stay Nothing until their
                                    ' chunk arrives.
                                    If lTempVal > lPhraseSize Then
                                        lPhraseSize = lTempVal
                                        ReDim Preserve alTemp(lPhraseSize - 1)
                                        alTemp(lPhraseSize - 1) = ""
                                    End If
                                    ' Chunk n goes to index n - 1, and a repeated number
                                    ' overwrites the earlier text.
                                    alTemp(lTempVal - 1) = ItemValue
                                End If
                            End If

                    End Select
                Next

                ' Chunks are joined in number order, and a missing chunk is a Nothing slot that &
                ' treats as empty. Example: only Phrase1 = "ab" and Phrase3 = "cd" give "abcd"
                ' with a chunk count of 3.
                For I = 0 To lPhraseSize - 1
                    msPhrases &= alTemp(I)
                Next
                msPhrases_old = msPhrases
                ' Records how many chunk keys may exist on the server, so the next phrase save can
                ' delete the surplus.
                miPhraseSize_old = lPhraseSize

            End If 'apiHeaderSettings

            'all settings are read
            IsChanged = False

        Catch ex As Exception
            ' Any exception, including an overflow from CInt, ends the read with -199 and the full
            ' exception text. Fields read before the failure keep their new values, and IsChanged
            ' is not cleared.
            Retval = -199
            errString = ex.ToString
        Finally
            ' Always overwrites ErrorDescription, with "" on success.
            ErrorDescription = errString
        End Try

        Return Retval
    End Function

    ''--------------------------------------------------------------------------------
    'Save to server
    ''--------------------------------------------------------------------------------
    Public Function SaveSettings() As Integer
        ' Writes each field that differs from its twin, with one server call per item, in a fixed
        ' order. It stops at the first failure: fields already written keep their updated twins,
        ' and the rest stay pending for the next call.
        Dim errString As String = ""
        Dim Retval As Integer
        Dim i As Integer
        Dim k As Integer
        Dim lSize As Integer
        Dim sSmall As String

        Try
            ' Cleared first, so a call that returns early or succeeds leaves no earlier message
            ' behind.
            ErrorDescription = ""

            ' Relies on the setters having raised the flag; fields that differ from their twin are
            ' not checked while it is False.
            If IsChanged = False Then
                'nothing changed, ok, no server call needed
                Return 0
            End If

            'check if the UserID is set
            If Not AccGuidHelper.IsValidGuidAndNotNullGuid(msUserID, "B") Then
                ' With an invalid ID, every block below is skipped because each one tests Retval =
                ' 0, and IsChanged stays True.
                Retval = -133 'Invalid UserID
                errString = "Invalid UserID"
            End If

            'check and save all changed values

            If Retval = 0 AndAlso miAutoSearch <> miAutoSearch_old Then
                ' SaveSettingLongPos sends the integer as text, so AtoZ (0) goes out as an empty
                ' string.
                Retval = SaveSettingLongPos(ITEMKEY_AutoSearch, miAutoSearch)
                If Retval = 0 Then miAutoSearch_old = miAutoSearch
            End If

            If Retval = 0 AndAlso miSearchInFolder <> miSearchInFolder_old Then
                Retval = SaveSettingLongPos(ITEMKEY_SearchInFolder, miSearchInFolder)
                If Retval = 0 Then miSearchInFolder_old = miSearchInFolder
            End If

            If Retval = 0 AndAlso miStartCalendar <> miStartCalendar_old Then
                Retval = SaveSettingLongPos(ITEMKEY_StartCalendar, miStartCalendar)
                If Retval = 0 Then miStartCalendar_old = miStartCalendar
            End If

            If Retval = 0 AndAlso miStartIxreria <> miStartIxreria_old Then
                Retval = SaveSettingLongPos(ITEMKEY_StartIXRERIA, miStartIxreria)
                If Retval = 0 Then miStartIxreria_old = miStartIxreria
            End If

            If Retval = 0 AndAlso miUpdates <> miUpdates_old Then
                Retval = SaveSettingLongPos(ITEMKEY_Updates, miUpdates)
                If Retval = 0 Then miUpdates_old = miUpdates
            End If

            If Retval = 0 AndAlso mbNoAllContacts <> mbNoAllContacts_old Then
                ' SaveSettingBoolean sends "1" or "".
                Retval = SaveSettingBoolean(ITEMKEY_NoAllContacts, mbNoAllContacts)
                If Retval = 0 Then mbNoAllContacts_old = mbNoAllContacts
            End If

            If Retval = 0 AndAlso mbNoDropPrompt <> mbNoDropPrompt_old Then
                Retval = SaveSettingBoolean(ITEMKEY_NoDropPrompt, mbNoDropPrompt)
                If Retval = 0 Then mbNoDropPrompt_old = mbNoDropPrompt
            End If

            If Retval = 0 AndAlso mbStartUpSearch <> mbStartUpSearch_old Then
                Retval = SaveSettingBoolean(ITEMKEY_StartUpSearch, mbStartUpSearch)
                If Retval = 0 Then mbStartUpSearch_old = mbStartUpSearch
            End If

            If Retval = 0 AndAlso miStartUpFolderType <> miStartUpFolderType_old Then
                Retval = SaveSettingLongPos(ITEMKEY_StartUpFolderType, miStartUpFolderType)
                If Retval = 0 Then miStartUpFolderType_old = miStartUpFolderType
            End If

            If Retval = 0 AndAlso msStartUpFolderID <> msStartUpFolderID_old Then
                ' String settings are sent as held, without trimming.
                Retval = SaveSettingString(ITEMKEY_StartUpFolderID, msStartUpFolderID)
                If Retval = 0 Then msStartUpFolderID_old = msStartUpFolderID
            End If

            If Retval = 0 AndAlso msStartUpLastFolderID <> msStartUpLastFolderID_old Then
                Retval = SaveSettingString(ITEMKEY_StartUpLastFolderID, msStartUpLastFolderID)
                If Retval = 0 Then msStartUpLastFolderID_old = msStartUpLastFolderID
            End If

            If Retval = 0 AndAlso mbFastSearch <> mbFastSearch_old Then
                Retval = SaveSettingBoolean(ITEMKEY_FastSearch, mbFastSearch)
                If Retval = 0 Then mbFastSearch_old = mbFastSearch
            End If

            If Retval = 0 AndAlso mbNoAutoFormat <> mbNoAutoFormat_old Then
                Retval = SaveSettingBoolean(ITEMKEY_NoAutoFormat, mbNoAutoFormat)
                If Retval = 0 Then mbNoAutoFormat_old = mbNoAutoFormat
            End If

            If Retval = 0 AndAlso mbAdvSearch <> mbAdvSearch_old Then
                Retval = SaveSettingBoolean(ITEMKEY_AdvSearch, mbAdvSearch)
                If Retval = 0 Then mbAdvSearch_old = mbAdvSearch
            End If

            If Retval = 0 AndAlso mbAdvOrSearch <> mbAdvOrSearch_old Then
                Retval = SaveSettingBoolean(ITEMKEY_AdvOrSearch, mbAdvOrSearch)
                If Retval = 0 Then mbAdvOrSearch_old = mbAdvOrSearch
            End If

            If Retval = 0 AndAlso mbAdvMultiCats <> mbAdvMultiCats_old Then
                Retval = SaveSettingBoolean(ITEMKEY_AdvMultiCats, mbAdvMultiCats)
                If Retval = 0 Then mbAdvMultiCats_old = mbAdvMultiCats
            End If

            If Retval = 0 AndAlso miAdvOnAllCats <> miAdvOnAllCats_old Then
                Retval = SaveSettingLongPos(ITEMKEY_AdvOnAllCats, miAdvOnAllCats)
                If Retval = 0 Then miAdvOnAllCats_old = miAdvOnAllCats
            End If

            If Retval = 0 AndAlso mbDashboardContactDetailsOn <> mbDashboardContactDetailsOn_old Then
                Retval = SaveSettingBoolean(ITEMKEY_DashboardContactDetailsOn, mbDashboardContactDetailsOn)
                If Retval = 0 Then mbDashboardContactDetailsOn_old = mbDashboardContactDetailsOn
            End If

            If Retval = 0 AndAlso mbDashboardContactLinksOn <> mbDashboardContactLinksOn_old Then
                Retval = SaveSettingBoolean(ITEMKEY_DashboardContactLinksOn, mbDashboardContactLinksOn)
                If Retval = 0 Then mbDashboardContactLinksOn_old = mbDashboardContactLinksOn
            End If

            If Retval = 0 AndAlso msDashboardPanel2 <> msDashboardPanel2_old Then
                Retval = SaveSettingString(ITEMKEY_DashboardPanel2, msDashboardPanel2)
                If Retval = 0 Then msDashboardPanel2_old = msDashboardPanel2
            End If

            If Retval = 0 AndAlso msDashboardPanel1 <> msDashboardPanel1_old Then
                Retval = SaveSettingString(ITEMKEY_DashboardPanel1, msDashboardPanel1)
                If Retval = 0 Then msDashboardPanel1_old = msDashboardPanel1
            End If

            ' The phrase text is written in full whenever it differs from its twin, replacing
            ' every chunk rather than only the changed ones.
            If Retval = 0 AndAlso msPhrases <> msPhrases_old Then
                'clear the existing Settings, max 1000 * 250 byte = 250.000 chars
                If msPhrases.Length = 0 Then
                    lSize = 0
                Else
                    ' Ceiling division: 600 characters give (600 + 249) \ 250 = 3 chunks, 250 give
                    ' 1 and 251 give 2.
                    lSize = (msPhrases.Length + 249) \ 250
                    For i = 0 To lSize - 1
                        ' Mid is 1-based, so chunk i covers characters 250 * i + 1 through 250 * i
                        ' + 250, and the last chunk may be shorter. For 600 characters the chunks
                        ' are 1-250, 251-500 and 501-600, under Phrase1 to Phrase3.
                        sSmall = Mid(msPhrases, 1 + 250 * i, 250)
                        ' A failure stops the loop, and chunks already written stay on the server.
                        Retval = SaveSettingString(ITEMKEY_Phrase & (i + 1).ToString, sSmall)
                        If Retval <> 0 Then
                            Exit For
                        End If
                    Next i
                End If
                'delete the additional unused
                If Retval = 0 Then
                    ' Deletes keys from the new count up to the old count. Shrinking from 5 chunks
                    ' to 3 deletes Phrase4 and Phrase5, and empty text (lSize 0) deletes every old
                    ' chunk. When the new count is not smaller, the loop does nothing.
                    For k = lSize To miPhraseSize_old - 1
                        Retval = DeleteSetting(ITEMKEY_Phrase & (k + 1).ToString)
                        If Retval <> 0 Then
                            Exit For
                        End If
                    Next
                End If

                ' The next phrase save deletes stale chunks only up to this count. After a
                ' failed save the larger count is kept, as chunks of either text may be stored.
                If Retval = 0 Then msPhrases_old = msPhrases
                If Retval = 0 OrElse lSize > miPhraseSize_old Then miPhraseSize_old = lSize
            End If

            If Retval = 0 AndAlso msSearch2Field <> msSearch2Field_old Then
                Retval = SaveSettingString(ITEMKEY_Search2Field, msSearch2Field)
                If Retval = 0 Then msSearch2Field_old = msSearch2Field
            End If

            If Retval = 0 AndAlso msFolderGroup <> msFolderGroup_old Then
                Retval = SaveSettingString(ITEMKEY_FolderGroup, msFolderGroup)
                If Retval = 0 Then msFolderGroup_old = msFolderGroup
            End If

            If Retval = 0 AndAlso msMailtoItemID <> msMailtoItemID_old Then
                Retval = SaveSettingString(ITEMKEY_MailtoItemID, msMailtoItemID)
                If Retval = 0 Then msMailtoItemID_old = msMailtoItemID
            End If

            If Retval = 0 AndAlso mbSortByCompany <> mbSortByCompany_old Then
                Retval = SaveSettingBoolean(ITEMKEY_SortByCompany, mbSortByCompany)
                If Retval = 0 Then mbSortByCompany_old = mbSortByCompany
            End If

            If Retval = 0 AndAlso mbEditOnDblClick <> mbEditOnDblClick_old Then
                Retval = SaveSettingBoolean(ITEMKEY_EditOnDblClick, mbEditOnDblClick)
                If Retval = 0 Then mbEditOnDblClick_old = mbEditOnDblClick
            End If

            If Retval = 0 AndAlso mbUseTitle <> mbUseTitle_old Then
                Retval = SaveSettingBoolean(ITEMKEY_UseTitle, mbUseTitle)
                If Retval = 0 Then mbUseTitle_old = mbUseTitle
            End If

            If Retval = 0 AndAlso mbDateFormatIsDMY <> mbDateFormatIsDMY_old Then
                Retval = SaveSettingBoolean(ITEMKEY_DateFormatIsDMY, mbDateFormatIsDMY)
                If Retval = 0 Then mbDateFormatIsDMY_old = mbDateFormatIsDMY
            End If

            If Retval = 0 AndAlso mbPromptOnCloseForm <> mbPromptOnCloseForm_old Then
                Retval = SaveSettingBoolean(ITEMKEY_PromptOnCloseForm, mbPromptOnCloseForm)
                If Retval = 0 Then mbPromptOnCloseForm_old = mbPromptOnCloseForm
            End If

            If Retval = 0 AndAlso mbPromptOnFileExit <> mbPromptOnFileExit_old Then
                Retval = SaveSettingBoolean(ITEMKEY_PromptOnFileExit, mbPromptOnFileExit)
                If Retval = 0 Then mbPromptOnFileExit_old = mbPromptOnFileExit
            End If

            If Retval = 0 AndAlso msCSZFormat <> msCSZFormat_old Then
                Retval = SaveSettingString(ITEMKEY_CSZFormat, msCSZFormat)
                If Retval = 0 Then msCSZFormat_old = msCSZFormat
            End If

            If Retval = 0 AndAlso msLocalCountry <> msLocalCountry_old Then
                Retval = SaveSettingString(ITEMKEY_LocalCountry, msLocalCountry)
                If Retval = 0 Then msLocalCountry_old = msLocalCountry
            End If

            If Retval = 0 AndAlso msMapUserStreet <> msMapUserStreet_old Then
                Retval = SaveSettingString(ITEMKEY_MapUserStreet, msMapUserStreet)
                If Retval = 0 Then msMapUserStreet_old = msMapUserStreet
            End If

            If Retval = 0 AndAlso msMapUserCity <> msMapUserCity_old Then
                Retval = SaveSettingString(ITEMKEY_MapUserCity, msMapUserCity)
                If Retval = 0 Then msMapUserCity_old = msMapUserCity
            End If

            If Retval = 0 AndAlso msMapUserState <> msMapUserState_old Then
                Retval = SaveSettingString(ITEMKEY_MapUserState, msMapUserState)
                If Retval = 0 Then msMapUserState_old = msMapUserState
            End If

            If Retval = 0 AndAlso msMapUserZip <> msMapUserZip_old Then
                Retval = SaveSettingString(ITEMKEY_MapUserZip, msMapUserZip)
                If Retval = 0 Then msMapUserZip_old = msMapUserZip
            End If

            If Retval = 0 AndAlso msMapUserCountry <> msMapUserCountry_old Then
                Retval = SaveSettingString(ITEMKEY_MapUserCountry, msMapUserCountry)
                If Retval = 0 Then msMapUserCountry_old = msMapUserCountry
            End If

            If Retval = 0 AndAlso msPasteNameFormat <> msPasteNameFormat_old Then
                Retval = SaveSettingString(ITEMKEY_PasteNameFormat, msPasteNameFormat)
                If Retval = 0 Then msPasteNameFormat_old = msPasteNameFormat
            End If

            If Retval = 0 AndAlso msPasteOptions <> msPasteOptions_old Then
                Retval = SaveSettingString(ITEMKEY_PasteOptions, msPasteOptions)
                If Retval = 0 Then msPasteOptions_old = msPasteOptions
            End If

            If Retval = 0 AndAlso msEmWebsiteID_old <> msEmWebsiteID Then
                Retval = SaveSettingString(ITEMKEY_EmWebsiteID, msEmWebsiteID)
                If Retval = 0 Then msEmWebsiteID_old = msEmWebsiteID
            End If

            If Retval = 0 AndAlso mbEmSendWizSkipHowTo <> mbEmSendWizSkipHowTo_old Then
                Retval = SaveSettingBoolean(ITEMKEY_EmSendWizSkipHowTo, mbEmSendWizSkipHowTo)
                If Retval = 0 Then mbEmSendWizSkipHowTo_old = mbEmSendWizSkipHowTo
            End If

            ' Cleared only when every pending item was written; otherwise the next call retries
            ' the remaining items.
            If Retval = 0 Then IsChanged = False

        Catch ex As Exception
            Retval = -199
            errString = ex.ToString
        Finally
            ' Only this method's own errors, an invalid ID or an exception, replace
            ' ErrorDescription here. After a helper failure it keeps the message that helper set.
            If errString.Length > 0 Then ErrorDescription = errString
        End Try

        Return Retval
    End Function

    ''' <summary>
    ''' Encodes True as "1" and False as an empty string, the form GetSettings decodes with
    ''' Equals("1").
    ''' </summary>
    Private Function SaveSettingBoolean(ByVal sItemKey As String, ByVal bItemValue As Boolean) As Integer
        Dim sItemValue As String = ""
        If bItemValue Then
            sItemValue = "1"
        End If
        Return SaveSettingString(sItemKey, sItemValue)
    End Function

    ''' <summary>
    ''' Positive numbers are written as digits, and zero or negative numbers as an empty string.
    ''' GetSettings reads "" back through Val as 0, so zero round-trips, while a negative value
    ''' comes back as 0.
    ''' </summary>
    Private Function SaveSettingLongPos(ByVal sItemKey As String, ByVal lItemValue As Integer) As Integer
        Dim sItemValue As String = ""
        If lItemValue > 0 Then
            sItemValue = lItemValue.ToString
        End If
        Return SaveSettingString(sItemKey, sItemValue)
    End Function

    ''' <summary>
    ''' Saves one item for the current user under the settings topic. Returns 0, -101 for an HTTP
    ''' failure, -102 when denied, or -199 on an exception, and every call overwrites
    ''' ErrorDescription, with "" on success.
    ''' </summary>
    Private Function SaveSettingString(ByVal sItemKey As String, ByVal sItemValue As String) As Integer
        Dim errString As String = ""
        Dim Retval As Integer

        Try
            ' User, topic and key together name the stored value; the credentials and the local
            ' time zone ID go in the request wrapper.
            Dim apiHeaderSetting = New DorvaZa.HeaderSetting.HeaderSettingItem With {
                .UserID = msUserID,
                .Topic = accPBUserTopic_Settings,
                .ItemKey = sItemKey,
                .ItemValue = sItemValue
            }
            Dim request = New DorvaZa.HeaderSetting.SaveRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = TimeZoneInfo.Local.Id,
                .HeaderSetting = apiHeaderSetting
            }
            Dim saveAction = New OaApiClient.HeaderSetting.Save(ApiHttpClient.gApiHttpClient)
            If saveAction.DoAction(request) <> 0 Then
                errString = saveAction.HttpError.Message
                Retval = -101 'TTAPI HTTP Error
            ElseIf saveAction.ResultObject.PermissionDenied Then
                errString = "Permission denied"
                Retval = -102 'Permission denied
            End If

        Catch ex As Exception
            ' Any exception from building the request, calling the server or reading the result
            ' ends here with -199 and the exception text.
            Retval = -199
            errString = ex.ToString
        Finally
            ErrorDescription = errString
        End Try

        Return Retval
    End Function

    ''' <summary>
    ''' Removes one item for this user and topic; SaveSettings uses it only for surplus phrase
    ''' chunks. It has the same return codes and the same ErrorDescription handling as
    ''' SaveSettingString.
    ''' </summary>
    Private Function DeleteSetting(ByVal sItemKey As String) As Integer
        Dim errString As String = ""
        Dim Retval As Integer

        Try
            Dim request = New DorvaZa.HeaderSetting.DeleteRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = TimeZoneInfo.Local.Id,
                .UserID = msUserID,
                .Topic = accPBUserTopic_Settings,
                .ItemKey = sItemKey
            }
            Dim deleteAction = New OaApiClient.HeaderSetting.Delete(ApiHttpClient.gApiHttpClient)
            If deleteAction.DoAction(request) <> 0 Then
                errString = deleteAction.HttpError.Message
                Retval = -101 'TTAPI HTTP Error
            ElseIf deleteAction.ResultObject.PermissionDenied Then
                errString = "Permission denied"
                Retval = -102 'Permission denied
            End If

        Catch ex As Exception
            Retval = -199
            errString = ex.ToString
        Finally
            ErrorDescription = errString
        End Try

        Return Retval
    End Function

End Class
End Namespace
