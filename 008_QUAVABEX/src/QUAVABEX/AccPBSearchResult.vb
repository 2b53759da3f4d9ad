' Holds one contact search result on the client: the matching contacts returned by the server,
' which of them the user has checked, and per-entry caches of display column values and folder
' color markers. Each search method builds a request from the shared scope state (folder scope,
' campaign, campaign group, website or import-folder filters, LimitSize), runs it through the
' shared API HTTP client, and replaces the contact list, sort flags and checked set. A result can
' then be combined with another instance (intersection, difference, union), trimmed by check
' state, and sorted either locally by name fields or on the server through a user-temp ID list.
' Display code sets columns with AddColumn and color depth with SetColorCountMax, then pulls rows
' by entry ID, which fills the caches lazily from the server. Most methods report failure through
' negative return codes plus ErrorDescription rather than by throwing.
Imports QUAVABEX.AccFolderUniqueID
Imports System.Linq
Imports DorvaZa.PBSearchSQL
Imports System.Net.Http
Imports DorvaZa
Imports Newtonsoft.Json
Imports QUAVABEX.AccDataViews.DataView

Namespace QUAVABEX
Public Class AccPBSearchResult
   ''' <summary>
   ''' Reset to empty at the start of each search, while the column and color loaders append to it
   ''' with a line break, so it can hold several messages from cache loads.
   ''' </summary>
   Public ErrorDescription As String
   Private Const sComma = ", "
   ''' <summary>
   ''' Copied unchanged into every search request; the constructor sets it to 0.
   ''' </summary>
   Private _LimitSize As Int32
   ''' <summary>
   ''' Selects which single filter a search applies; the IsSearchOn properties turn the current
   ''' value into the four request flags, so at most one of them is True per request, and Folder
   ''' leaves all four False.
   ''' </summary>
   Public Enum SearchOn_Enum
      Folder
      Campaign
      Website
      CampaignGroup
      ImportFolder
   End Enum
   ''' <summary>
   ''' Reset to Folder by the constructor and by every FolderScopeID assignment, so SearchOn must be
   ''' set after FolderScopeID for a non-folder search to take effect.
   ''' </summary>
   Private miSearchOn As SearchOn_Enum
   ''' <summary>
   ''' The campaign, campaign-group and website ID and activity strings are sent in every request
   ''' whatever SearchOn is; only the IsSearch flags tell the server which set applies, and the Name
   ''' fields are held for callers and never sent.
   ''' </summary>
   Private _SearchOnCampaignID As String
   Private _SearchOnCampaignName As String
   Private _SearchOnCampaignActivity As String

   Private _SearchOnCampaignGroupID As String
   Private _SearchOnCampaignGroupName As String
   Private _SearchOnCampaignGroupActivity As String

   Private _SearchOnWebsiteID As String
   Private _SearchOnWebsiteName As String
   Private _SearchOnWebsiteActivity As String

   ''' <summary>
   ''' Only the ID goes into requests, next to the IsSearchImportFolder flag.
   ''' </summary>
   Private _SearchOnImportFolderID As String
   Private _SearchOnImportFolderName As String

   Private _DescriptionOfSearch As String
   Private _FolderScopeName As String
   ''' <summary>
   ''' The raw scope ID as assigned; the scope ID fields below are pieces derived from it by the
   ''' FolderScopeID setter and are emptied before each parse.
   ''' </summary>
   Private msFolderScopeID As String
   Private msScopeListID As String
   Private msScopeFolderID As String
   Private mlScopeFolderType As Int32
   Private msScopeRootID As String
   Private mlScopeRootType As Int32

   ''' <summary>
   ''' Number of sort levels; msSortByField and mbSortByDescending are zero-based arrays of this
   ''' length, filled in order by SortByFieldsAdd, and their three slots map to FieldID1 to FieldID3
   ''' of the server sort request.
   ''' </summary>
   Private Const constSortByMax As Int32 = 3
   Private msSortByField() As String
   Private mbSortByDescending() As Boolean

   ''' <summary>
   ''' Cursor used only by EntryIDFirst and EntryIDNext; sorting or removing rows between those
   ''' calls shifts which entry comes next.
   ''' </summary>
   Private rstContactsIndex As Int32 = 0
   ''' <summary>
   ''' The current rows in display order. It is Nothing before the first search and after
   ''' ClearSearchResult, so readers go through ContactCount or a null check to treat Nothing as an
   ''' empty list.
   ''' </summary>
   Private rstContacts As List(Of ResultContact)
   ''' <summary>
   ''' Cache of display column values keyed by entry ID, filled one contact at a time by
   ''' LoadColumnDataCacheApi; AddColumn and ClearColumns empty it because cached rows are sized for
   ''' the column layout they were loaded with.
   ''' </summary>
   Private muColumnDatas As AccPBColumnDatas
   ''' <summary>
   ''' Cache of folder color markers keyed by entry ID, filled in batches by
   ''' LoadColorDataCacheByEntryIDsApi; it reuses the column cache type, with slot 0 of each entry
   ''' holding the entry ID.
   ''' </summary>
   Private muColorDatas As AccPBColumnDatas
   ''' <summary>
   ''' Column field IDs and their per-field indexes, stored from slot 1 to mColumnCount; slot 0 is
   ''' never written, which keeps column N at slot N of a row array whose slot 0 holds the entry ID.
   ''' </summary>
   Private mColumnFieldID() As String
   Private mColumnIndex() As Int32   'one-based
   Private mColumnCount As Int32
   ''' <summary>
   ''' Number of color values GetColorDataByEntryIDNew returns per entry; 0 turns color loading off.
   ''' </summary>
   Private mColorCountMax As Int32
   ''' <summary>
   ''' Checked rows as entry IDs rather than indexes, so checks follow contacts through sorting and
   ''' removal; the list order is the order IDs were checked, which is what CheckedEntryID indexes
   ''' into.
   ''' </summary>
   Private mIsChecked As List(Of String)

   ''' <summary>
   ''' Description used when a result has been trimmed or has rows but no search text, as opposed to
   ''' an empty description.
   ''' </summary>
   Private Const PARTIAL_LISTING As String = "partial listing"
   Private Const constRangeSeparator As String = " TO "
   Private Const constHour_SQL As String = "hh"
   Private Const constMinute_SQL As String = "mi"


   Private mbIsSortedByName As Boolean
   Private mbIsSortedByCompany As Boolean
   Private mbIsSortedByFirstName As Boolean
   Private mbIsSortedByLastName As Boolean



   Private Const msBooleanSep As String = ";"

   ''' <summary>
   ''' Runs a last-name search and replaces the current result with the server's rows. Returns 0 on
   ''' success or on blank input (which only clears the result), -1001 when the HTTP call fails or
   ''' anything throws, and -1002 when the server denies permission. The success value is the
   ''' function's default return, since no Return runs on that path.
   ''' </summary>
   Public Function SearchByLastNameLikeApi(ByVal sLast As String, Optional ByVal bSortByCompany As Boolean = False) As Int32

      Try

         ErrorDescription = ""

         If String.IsNullOrWhiteSpace(sLast) Then
            '-------------------------------------
            'empty the contact list
            '-------------------------------------
            ClearSearchResult()

         Else

            ' Trimmed before both the request and the description, so " Smith " is sent as "Smith"
            ' and shown as "Last Name = Smith".
            sLast = sLast.Trim

            '-------------------------------------
            'lastname beginswith
            '-------------------------------------
            Dim sendData As New SearchLastNameLikeRequest
            ' Every request in this class carries the same shared credentials and the local time
            ' zone ID.
            sendData.aid = ApiCredentials.gApiAid
            sendData.sid = ApiCredentials.gApiSid
            sendData.tzid = TimeZoneInfo.Local.Id
            sendData.LastName = sLast
            sendData.SortByCompany = bSortByCompany
            sendData.LimitSize = LimitSize
            ' Scope and filter values are read when the request is built, so settings changed
            ' afterwards apply only to the next search.
            sendData.FolderScopeID = FolderScopeID

            sendData.CampaignID = Me.SearchOnCampaignID
            sendData.CampaignActivity = Me.SearchOnCampaignActivity

            sendData.CampaignGroupID = Me.SearchOnCampaignGroupID
            sendData.CampaignGroupActivity = Me.SearchOnCampaignGroupActivity

            sendData.WebsiteID = Me.SearchOnWebsiteID
            sendData.WebsiteActivity = Me.SearchOnWebsiteActivity

            sendData.ImportFolderID = Me.SearchOnImportFolderID

            sendData.IsSearchCampaign = IsSearchOnCampaign
            sendData.IsSearchCampaignGroup = IsSearchOnCampaignGroup
            sendData.IsSearchWebsite = IsSearchOnWebsite
            sendData.IsSearchImportFolder = IsSearchOnImportFolder

            Dim apiSearch As New OaApiClient.PBSearchSQL.SearchLastNameLike(ApiHttpClient.gApiHttpClient)
            ' Any nonzero DoAction result is treated as a failed call, and the message is read
            ' from HttpError; the previous rows stay in place.
            If apiSearch.DoAction(sendData) <> 0 Then
               'failed API call
               ErrorDescription = apiSearch.HttpError.Message
               Return -1001
            End If

            Dim resultData As SearchLastNameLikeResult = apiSearch.ResultObject
            ' A denial also leaves the previous rows, sort flags and checks untouched.
            If resultData.PermissionDenied Then
               ErrorDescription = "Permission denied"
               Return -1002
            End If

            ' The sort flags mirror the order the server reports, so a later SortByLast or
            ' SortByFirst without forceSort skips work when the order already matches.
            mbIsSortedByName = resultData.IsSortedByName
            mbIsSortedByCompany = resultData.IsSortedByCompany
            mbIsSortedByFirstName = resultData.IsSortedByFirstName
            mbIsSortedByLastName = resultData.IsSortedByLastName

            rstContacts = resultData.ResultContacts
            ' A missing list becomes an empty one, so after a successful search rstContacts is not
            ' Nothing, unlike after ClearSearchResult.
            If rstContacts Is Nothing Then
               rstContacts = New List(Of ResultContact)
            End If

            ' Checks are emptied because the checked entry IDs belonged to the previous result.
            ClearAllChecked()

            ' A bare "*" gives an empty description; any other text, e.g. "Sm", gives "Last Name =
            ' Sm".
            If sLast = "*" Then
               DescriptionOfSearch = ""
            Else
               DescriptionOfSearch = "Last Name = " + sLast
            End If

         End If

      Catch ex As Exception
         ' The full exception text, stack trace included, goes into ErrorDescription.
         ErrorDescription = ex.ToString
         Return -1001
      End Try

   End Function

   ''' <summary>
   ''' Same flow and return codes as SearchByLastNameLikeApi, but matches on company, sends no sort
   ''' option, and labels the result "Company Listing = " plus the trimmed text.
   ''' </summary>
   Public Function SearchByCompanyLikeApi(ByVal sCompany As String) As Int32

      Try

         ErrorDescription = ""

         If String.IsNullOrWhiteSpace(sCompany) Then
            '-------------------------------------
            'empty the contact list
            '-------------------------------------
            ClearSearchResult()

         Else

            sCompany = sCompany.Trim

            '-------------------------------------
            'company begins with
            '-------------------------------------
            Dim sendData As New SearchCompanyLikeRequest
            sendData.aid = ApiCredentials.gApiAid
            sendData.sid = ApiCredentials.gApiSid
            sendData.tzid = TimeZoneInfo.Local.Id
            sendData.Company = sCompany
            sendData.LimitSize = LimitSize
            sendData.FolderScopeID = FolderScopeID
            sendData.CampaignID = Me.SearchOnCampaignID
            sendData.CampaignActivity = Me.SearchOnCampaignActivity
            sendData.CampaignGroupID = Me.SearchOnCampaignGroupID
            sendData.CampaignGroupActivity = Me.SearchOnCampaignGroupActivity
            sendData.WebsiteID = Me.SearchOnWebsiteID
            sendData.WebsiteActivity = Me.SearchOnWebsiteActivity
            sendData.ImportFolderID = Me.SearchOnImportFolderID
            sendData.IsSearchCampaign = IsSearchOnCampaign
            sendData.IsSearchCampaignGroup = IsSearchOnCampaignGroup
            sendData.IsSearchWebsite = IsSearchOnWebsite
            sendData.IsSearchImportFolder = IsSearchOnImportFolder

            Dim apiSearch As New OaApiClient.PBSearchSQL.SearchCompanyLike(ApiHttpClient.gApiHttpClient)
            If apiSearch.DoAction(sendData) <> 0 Then
               'failed API call
               ErrorDescription = apiSearch.HttpError.Message
               Return -1001
            End If

            Dim resultData As SearchCompanyLikeResult = apiSearch.ResultObject
            If resultData.PermissionDenied Then
               ErrorDescription = "Permission denied"
               Return -1002
            End If

            mbIsSortedByName = resultData.IsSortedByName
            mbIsSortedByCompany = resultData.IsSortedByCompany
            mbIsSortedByFirstName = resultData.IsSortedByFirstName
            mbIsSortedByLastName = resultData.IsSortedByLastName

            rstContacts = resultData.ResultContacts
            If rstContacts Is Nothing Then
               rstContacts = New List(Of ResultContact)
            End If

            ClearAllChecked()

            If sCompany = "*" Then
               DescriptionOfSearch = ""
            Else
               DescriptionOfSearch = "Company Listing = " + sCompany
            End If

         End If

      Catch ex As Exception
         ErrorDescription = ex.ToString
         Return -1001
      End Try

   End Function

   ''' <summary>
   ''' Loads a result from an explicit list of entry IDs while still sending the current scope and
   ''' SearchOn values; a Nothing or empty list only clears the result and returns 0, and the other
   ''' return codes match the name searches.
   ''' </summary>
   Public Function SearchByEntryIDListApi(ByVal sEntryIDs As List(Of String), ByVal sDescriptionOfSearch As String, Optional ByVal bSortByCompany As Boolean = False) As Int32

      Try

         ErrorDescription = ""

         If sEntryIDs Is Nothing OrElse sEntryIDs.Count = 0 Then
            '-------------------------------------
            'empty the contact list
            '-------------------------------------
            ClearSearchResult()

         Else


            '-------------------------------------
            'entryid list
            '-------------------------------------
            Dim sendData As New SearchEntryIDListRequest
            sendData.aid = ApiCredentials.gApiAid
            sendData.sid = ApiCredentials.gApiSid
            sendData.tzid = TimeZoneInfo.Local.Id
            sendData.EntryIDs = sEntryIDs
            sendData.SortByCompany = bSortByCompany
            sendData.LimitSize = LimitSize
            sendData.FolderScopeID = FolderScopeID
            sendData.CampaignID = Me.SearchOnCampaignID
            sendData.CampaignActivity = Me.SearchOnCampaignActivity
            sendData.CampaignGroupID = Me.SearchOnCampaignGroupID
            sendData.CampaignGroupActivity = Me.SearchOnCampaignGroupActivity
            sendData.WebsiteID = Me.SearchOnWebsiteID
            sendData.WebsiteActivity = Me.SearchOnWebsiteActivity
            sendData.ImportFolderID = Me.SearchOnImportFolderID
            sendData.IsSearchCampaign = IsSearchOnCampaign
            sendData.IsSearchCampaignGroup = IsSearchOnCampaignGroup
            sendData.IsSearchWebsite = IsSearchOnWebsite
            sendData.IsSearchImportFolder = IsSearchOnImportFolder

            Dim apiSearch As New OaApiClient.PBSearchSQL.SearchEntryIDList(ApiHttpClient.gApiHttpClient)
            If apiSearch.DoAction(sendData) <> 0 Then
               'failed API call
               ErrorDescription = apiSearch.HttpError.Message
               Return -1001
            End If

            Dim resultData As SearchEntryIDListResult = apiSearch.ResultObject
            If resultData.PermissionDenied Then
               ErrorDescription = "Permission denied"
               Return -1002
            End If

            mbIsSortedByName = resultData.IsSortedByName
            mbIsSortedByCompany = resultData.IsSortedByCompany
            mbIsSortedByFirstName = resultData.IsSortedByFirstName
            mbIsSortedByLastName = resultData.IsSortedByLastName

            rstContacts = resultData.ResultContacts
            If rstContacts Is Nothing Then
               rstContacts = New List(Of ResultContact)
            End If

            ClearAllChecked()

            ' Blank caller text falls back to the fixed label "Contact List", whereas the name
            ' searches fall back to an empty description for "*".
            If String.IsNullOrWhiteSpace(sDescriptionOfSearch) Then
               DescriptionOfSearch = "Contact List"
            Else
               DescriptionOfSearch = sDescriptionOfSearch
            End If

         End If

      Catch ex As Exception
         ErrorDescription = ex.ToString
         Return -1001
      End Try

   End Function

   ''' <summary>
   ''' Sends a sort request for the ID list stored by UserTempAddEntryIDs under the same item type,
   ''' ordered by up to three fields, each with its own direction; levels left empty by validation
   ''' go as empty strings. It replaces rows, sort flags and checks like the searches but leaves
   ''' DescriptionOfSearch alone, so the label of the sorted result is kept.
   ''' </summary>
   Private Function SearchSortByUserTempApi(ByVal sFieldID1 As String, ByVal sFieldID2 As String, ByVal sFieldID3 As String, ByVal iType As Int32, ByVal bSortDescendingField1 As Boolean, ByVal bSortDescendingField2 As Boolean, ByVal bSortDescendingField3 As Boolean) As Int32

      Try

         ErrorDescription = ""

         Dim sendData As New SearchSortUserTempRequest
         sendData.aid = ApiCredentials.gApiAid
         sendData.sid = ApiCredentials.gApiSid
         sendData.tzid = TimeZoneInfo.Local.Id
         sendData.FieldID1 = sFieldID1
         sendData.FieldID2 = sFieldID2
         sendData.FieldID3 = sFieldID3
         sendData.ItemType = iType
         sendData.SortDescendingFieldID1 = bSortDescendingField1
         sendData.SortDescendingFieldID2 = bSortDescendingField2
         sendData.SortDescendingFieldID3 = bSortDescendingField3
         sendData.ClearUserTempAfterSearch = True
         sendData.LimitSize = LimitSize
         sendData.FolderScopeID = FolderScopeID
         sendData.CampaignID = Me.SearchOnCampaignID
         sendData.CampaignActivity = Me.SearchOnCampaignActivity
         sendData.CampaignGroupID = Me.SearchOnCampaignGroupID
         sendData.CampaignGroupActivity = Me.SearchOnCampaignGroupActivity
         sendData.WebsiteID = Me.SearchOnWebsiteID
         sendData.WebsiteActivity = Me.SearchOnWebsiteActivity
         sendData.ImportFolderID = Me.SearchOnImportFolderID
         sendData.IsSearchCampaign = IsSearchOnCampaign
         sendData.IsSearchCampaignGroup = IsSearchOnCampaignGroup
         sendData.IsSearchWebsite = IsSearchOnWebsite
         sendData.IsSearchImportFolder = IsSearchOnImportFolder

         Dim apiSearch As New OaApiClient.PBSearchSQL.SearchSortUserTemp(ApiHttpClient.gApiHttpClient)
         If apiSearch.DoAction(sendData) <> 0 Then
            'failed API call
            ErrorDescription = apiSearch.HttpError.Message
            Return -1001
         End If

         Dim resultData As SearchSortUserTempResult = apiSearch.ResultObject
         If resultData.PermissionDenied Then
            ErrorDescription = "Permission denied"
            Return -1002
         End If

         mbIsSortedByName = resultData.IsSortedByName
         mbIsSortedByCompany = resultData.IsSortedByCompany
         mbIsSortedByFirstName = resultData.IsSortedByFirstName
         mbIsSortedByLastName = resultData.IsSortedByLastName

         rstContacts = resultData.ResultContacts
         If rstContacts Is Nothing Then
            rstContacts = New List(Of ResultContact)
         End If

         ClearAllChecked()


      Catch ex As Exception
         ErrorDescription = ex.ToString
         Return -1001
      End Try

   End Function

   ''' <summary>
   ''' Runs a criteria search, copying each item's ItemID and ItemData pair into the request. Unlike
   ''' the other searches it has no blank-input shortcut: Nothing or an empty collection still calls
   ''' the server with an empty criteria list. Return codes match the other searches.
   ''' </summary>
   Public Function SearchByCriteriaApi(ByVal uCriteriaIDs As AccItemIDs, ByVal sSearchDescription As String, Optional ByVal bSortByCompany As Boolean = False) As Int32


      Try

         ErrorDescription = ""

         Dim reqCriteriaIDs As New List(Of SearchCriteriaID)
         ' uCriteriaIDs?.Count > 0 is Nothing when the collection is Nothing, which If treats as
         ' False, so the loop is skipped instead of throwing.
         If uCriteriaIDs?.Count > 0 Then
            For Each uItemID As AccItemID In uCriteriaIDs
               Dim siCriteriaID As New SearchCriteriaID With {.ItemID = uItemID.ItemID, .ItemData = uItemID.ItemData}
               reqCriteriaIDs.Add(siCriteriaID)
            Next
         End If

         'Create request object
         Dim sendData As New SearchByCriteriaRequest

         'Add security info, other order properties
         sendData.aid = ApiCredentials.gApiAid
         sendData.sid = ApiCredentials.gApiSid
         sendData.tzid = TimeZoneInfo.Local.Id
         sendData.CriteriaIDs = reqCriteriaIDs
         sendData.SortByCompany = bSortByCompany
         sendData.LimitSize = Me.LimitSize
         sendData.FolderScopeID = Me.FolderScopeID
         sendData.CampaignID = Me.SearchOnCampaignID
         sendData.CampaignActivity = Me.SearchOnCampaignActivity
         sendData.CampaignGroupID = Me.SearchOnCampaignGroupID
         sendData.CampaignGroupActivity = Me.SearchOnCampaignGroupActivity
         sendData.WebsiteID = Me.SearchOnWebsiteID
         sendData.WebsiteActivity = Me.SearchOnWebsiteActivity
         sendData.ImportFolderID = Me.SearchOnImportFolderID
         sendData.IsSearchCampaign = IsSearchOnCampaign
         sendData.IsSearchCampaignGroup = IsSearchOnCampaignGroup
         sendData.IsSearchWebsite = IsSearchOnWebsite
         sendData.IsSearchImportFolder = IsSearchOnImportFolder


         '----------------------------------------------------------
         'Now create and execute the SearchByCriteria API call
         '----------------------------------------------------------
         Dim apiSearch As New OaApiClient.PBSearchSQL.SearchByCriteria(ApiHttpClient.gApiHttpClient)

         'Execute the API call
         If apiSearch.DoAction(sendData) <> 0 Then
            'failed API call
            ErrorDescription = apiSearch.HttpError.Message
            Return -1001
         End If

         'api call worked so let's get the results and populate the contacts object
         Dim resultData As SearchByCriteriaResult = apiSearch.ResultObject

         ' Check for access permissions
         If resultData.PermissionDenied Then
            ErrorDescription = "Permission denied"
            Return -1002
         End If

         mbIsSortedByName = resultData.IsSortedByName
         mbIsSortedByCompany = resultData.IsSortedByCompany
         mbIsSortedByFirstName = resultData.IsSortedByFirstName
         mbIsSortedByLastName = resultData.IsSortedByLastName

         rstContacts = resultData.ResultContacts
         If rstContacts Is Nothing Then
            rstContacts = New List(Of ResultContact)
         End If

         ClearAllChecked()

         ' Without caller text the label depends on the new rows: e.g. 12 rows give "partial
         ' listing" and 0 rows give an empty description.
         If String.IsNullOrWhiteSpace(sSearchDescription) Then
            If ContactCount > 0 Then
               DescriptionOfSearch = PARTIAL_LISTING
            Else
               DescriptionOfSearch = ""
            End If
         Else
            DescriptionOfSearch = sSearchDescription
         End If



      Catch ex As Exception
         ErrorDescription = ex.ToString
         Return -1001
      End Try

   End Function

   ''' <summary>
   ''' Sets the scope strings to empty, the search mode to Folder, creates both caches and the
   ''' checked list, and sizes the sort arrays to empty ascending levels. On Error Resume Next means
   ''' a failing step is skipped and construction continues.
   ''' </summary>
   Public Sub New()
      On Error Resume Next
      ErrorDescription = ""
      LimitSize = 0
      miSearchOn = SearchOn_Enum.Folder

      SearchOnCampaignID = ""
      SearchOnCampaignName = ""
      SearchOnCampaignActivity = ""

      SearchOnCampaignGroupID = ""
      SearchOnCampaignGroupName = ""
      SearchOnCampaignGroupActivity = ""

      SearchOnWebsiteID = ""
      SearchOnWebsiteName = ""
      SearchOnWebsiteActivity = ""

      ' The backing field is set directly rather than through FolderScopeID, so the parse helpers
      ' do not run here and the scope pieces start as empty strings and zero types.
      msFolderScopeID = ""
      FolderScopeName = ""
      DescriptionOfSearch = ""
      msScopeListID = ""
      msScopeFolderID = ""
      mlScopeFolderType = 0
      msScopeRootID = ""
      mlScopeRootType = 0

      mbIsSortedByName = False
      mbIsSortedByCompany = False
      mbIsSortedByFirstName = False
      mbIsSortedByLastName = False

      muColumnDatas = New AccPBColumnDatas
      muColorDatas = New AccPBColumnDatas
      mColumnCount = 0
      mColorCountMax = 0
      mIsChecked = New List(Of String)

      ' ReDim takes an upper bound, so constSortByMax - 1 gives exactly constSortByMax slots, 0 to
      ' 2.
      ReDim msSortByField(constSortByMax - 1)
      ReDim mbSortByDescending(constSortByMax - 1)

      For i As Int32 = 0 To constSortByMax - 1
         msSortByField(i) = ""
         mbSortByDescending(i) = False
      Next

   End Sub

   Public Property LimitSize() As Int32
      Get
         Return _LimitSize
      End Get
      Set(Value As Int32)
         _LimitSize = Value
      End Set
   End Property

   Public Property SearchOnCampaignID() As String
      Get
         Return _SearchOnCampaignID
      End Get
      Set(Value As String)
         _SearchOnCampaignID = Value
      End Set
   End Property

   Public Property SearchOnCampaignName() As String
      Get
         Return _SearchOnCampaignName
      End Get
      Set(Value As String)
         _SearchOnCampaignName = Value
      End Set
   End Property

   Public Property SearchOnCampaignActivity() As String
      Get
         Return _SearchOnCampaignActivity
      End Get
      Set(Value As String)
         _SearchOnCampaignActivity = Value
      End Set
   End Property

   Public Property SearchOnCampaignGroupID() As String
      Get
         Return _SearchOnCampaignGroupID
      End Get
      Set(Value As String)
         _SearchOnCampaignGroupID = Value
      End Set
   End Property

   Public Property SearchOnCampaignGroupName() As String
      Get
         Return _SearchOnCampaignGroupName
      End Get
      Set(Value As String)
         _SearchOnCampaignGroupName = Value
      End Set
   End Property

   Public Property SearchOnCampaignGroupActivity() As String
      Get
         Return _SearchOnCampaignGroupActivity
      End Get
      Set(Value As String)
         _SearchOnCampaignGroupActivity = Value
      End Set
   End Property

   Public Property SearchOnWebsiteID() As String
      Get
         Return _SearchOnWebsiteID
      End Get
      Set(Value As String)
         _SearchOnWebsiteID = Value
      End Set
   End Property

   Public Property SearchOnWebsiteName() As String
      Get
         Return _SearchOnWebsiteName
      End Get
      Set(Value As String)
         _SearchOnWebsiteName = Value
      End Set
   End Property

   Public Property SearchOnWebsiteActivity() As String
      Get
         Return _SearchOnWebsiteActivity
      End Get
      Set(Value As String)
         _SearchOnWebsiteActivity = Value
      End Set
   End Property

   Public Property SearchOnImportFolderID() As String
      Get
         Return _SearchOnImportFolderID
      End Get
      Set(Value As String)
         _SearchOnImportFolderID = Value
      End Set
   End Property

   Public Property SearchOnImportFolderName() As String
      Get
         Return _SearchOnImportFolderName
      End Get
      Set(Value As String)
         _SearchOnImportFolderName = Value
      End Set
   End Property

   Public Property DescriptionOfSearch() As String
      Get
         Return _DescriptionOfSearch
      End Get
      Set(Value As String)
         _DescriptionOfSearch = Value
      End Set
   End Property

   Public Property FolderScopeName() As String
      Get
         Return _FolderScopeName
      End Get
      Set(Value As String)
         _FolderScopeName = Value
      End Set
   End Property

   ''' <summary>
   ''' Setting a scope ID also switches the search back to Folder mode and derives the list, folder
   ''' and root pieces from it.
   ''' </summary>
   Public Property FolderScopeID() As String
      Get
         Return msFolderScopeID
      End Get
      Set(Value As String)

         On Error Resume Next
         miSearchOn = SearchOn_Enum.Folder

         Dim sUserListID As String = ""
         Dim sUserFolderID As String = ""
         Dim sFirmFolderID As String = ""

         msFolderScopeID = Value
         msScopeListID = ""
         msScopeFolderID = ""
         msScopeRootID = ""
         ' The value is unpacked in a chain: the list parse fills sUserListID and msScopeListID,
         ' sUserListID is then split into sFirmFolderID and sUserFolderID, and each of those is
         ' parsed into an ID and a type for the folder and root fields. On Error Resume Next skips
         ' a failing helper, so the ID pieces it did not reach stay empty.
         ParseListUniqueID(Value, sUserListID, msScopeListID)
         ParseFolderUniqueID(sUserListID, sFirmFolderID, sUserFolderID)
         ParseRootUniqueID(sUserFolderID, msScopeFolderID, mlScopeFolderType)
         ParseRootUniqueID(sFirmFolderID, msScopeRootID, mlScopeRootType)
      End Set
   End Property

   ''' <summary>
   ''' Returns the cache object held by this instance, not a copy, so changes made through it affect
   ''' later row lookups.
   ''' </summary>
   Public ReadOnly Property ColumnDatas() As AccPBColumnDatas
      Get
         Return muColumnDatas
      End Get
   End Property

   Public ReadOnly Property ColumnCount() As Int32
      Get
         Return mColumnCount
      End Get
   End Property

   ''' <summary>
   ''' Returns the internal array, whose slot 0 is unused; it is Nothing until the first AddColumn.
   ''' </summary>
   Public ReadOnly Property ColumnFieldID() As String()
      Get
         Return mColumnFieldID
      End Get
   End Property

   Public ReadOnly Property ColumnIndex() As Int32()
      Get
         Return mColumnIndex
      End Get
   End Property


   ''' <summary>
   ''' rstContacts?.Count &gt; 0 is Nothing when the list is Nothing and If treats that as False, so
   ''' a missing and an empty list both give 0.
   ''' </summary>
   Public ReadOnly Property ContactCount As Int32
      Get
         If rstContacts?.Count > 0 Then
            Return rstContacts.Count
         Else
            Return 0
         End If
      End Get
   End Property

   ''' <summary>
   ''' Resets the shared cursor to 0 and returns the first entry ID, or "" when there are no rows.
   ''' </summary>
   Public ReadOnly Property EntryIDFirst As String
      Get
         Dim sEntryID As String = ""
         rstContactsIndex = 0
         If rstContacts?.Count > 0 Then
            sEntryID = rstContacts.First.id
         End If
         Return sEntryID
      End Get
   End Property

   ''' <summary>
   ''' Advances the cursor before reading, so it must follow EntryIDFirst; with three rows,
   ''' EntryIDFirst gives row 0, two EntryIDNext calls give rows 1 and 2, and the next returns "" as
   ''' the cursor reaches 3, and it keeps growing on further calls.
   ''' </summary>
   Public ReadOnly Property EntryIDNext As String
      Get
         Dim sEntryID As String = ""
         rstContactsIndex += 1
         If ContactCount > rstContactsIndex AndAlso rstContactsIndex >= 0 Then
            sEntryID = rstContacts.Item(rstContactsIndex).id
         End If
         Return sEntryID
      End Get
   End Property

   ''' <summary>
   ''' Drops the rows (rstContacts becomes Nothing, not empty), all sort flags, both caches and all
   ''' checks, and labels the result "cleared". Column definitions and mColorCountMax are kept, so
   ''' the same layout serves the next search.
   ''' </summary>
   Public Sub ClearSearchResult()
      DescriptionOfSearch = "cleared"
      rstContacts = Nothing
      mbIsSortedByName = False
      mbIsSortedByCompany = False
      mbIsSortedByFirstName = False
      mbIsSortedByLastName = False
      muColumnDatas.Clear()
      muColorDatas.Clear()
      mIsChecked.Clear()
   End Sub

   ''' <summary>
   ''' Keeps only contacts whose entry ID also appears in uSearchResult, in this result's order. If
   ''' either side is empty the result is cleared and labelled "cleared"; otherwise it ends as
   ''' "(result of group common)", even when no contact survives. Each row scans the other list, so
   ''' the cost grows with the product of both counts.
   ''' </summary>
   Public Sub GroupCommon(ByVal uSearchResult As AccPBSearchResult)

      If Not Me.ContactCount > 0 OrElse Not uSearchResult.ContactCount > 0 Then
         'keep nothing
         ClearSearchResult()
      Else

         'step 1: find which contacts to delete
         Dim contactsForDeletion As New List(Of ResultContact)
         ' Removal is deferred to a second pass because a List cannot be changed while For Each is
         ' walking it.
         For Each contactKeep As ResultContact In rstContacts
            Dim contactSearchResult = uSearchResult.rstContacts.Find(Function(p) p.id.Equals(contactKeep.id))
            If contactSearchResult Is Nothing Then
               'this is one of the unique ones that need to be deleted
               contactsForDeletion.Add(contactKeep)
            End If
         Next

         'step 2: delete the unique search result contacts
         If contactsForDeletion.Count > 0 Then
            Dim currentContactCount As Int32 = Me.ContactCount
            ' When every row would go, the whole result is cleared instead, which also resets sort
            ' flags, caches and checks; e.g. 4 rows with no match give 4 deletions and a cleared
            ' result.
            If contactsForDeletion.Count = currentContactCount Then
               'no common
               ClearSearchResult()
            Else
               Dim lCurrentContactCount As Int32 = currentContactCount - 1
               'keep everything except for the unique contacts
               For Each contactDelete As ResultContact In contactsForDeletion
                  rstContacts.Remove(contactDelete)
               Next
            End If
         End If

         DescriptionOfSearch = "(result of group common)"


      End If


   End Sub

   ''' <summary>
   ''' Removes from this result each contact whose entry ID appears in uSearchResult, leaving the
   ''' other result unchanged; e.g. rows A, B, C minus B, D leave A, C. The label is "(result of
   ''' remove common)" in every case, including when either side was empty and nothing changed.
   ''' </summary>
   Public Sub RemoveCommon(ByVal uSearchResult As AccPBSearchResult)

      If Not Me.ContactCount > 0 OrElse Not uSearchResult.ContactCount > 0 Then
         DescriptionOfSearch = "(result of remove common)"
      Else

         'remove the contacts that are in both results
         Dim contactsForDeletion As New List(Of ResultContact)
         ' The loop walks the other list and removes from rstContacts, so the list being changed
         ' is not the one being enumerated.
         For Each contactRemove As ResultContact In uSearchResult.rstContacts
            Dim contactFind As ResultContact = rstContacts.Find(Function(p) p.id.Equals(contactRemove.id))
            If contactFind IsNot Nothing Then
               rstContacts.Remove(contactFind)
            End If
         Next

         DescriptionOfSearch = "(result of remove common)"

      End If

      Return

   End Sub

   ''' <summary>
   ''' Adds to this result every contact from uSearchResult whose entry ID is not already present,
   ''' and returns 0, or -321 with ErrorDescription set on an error. An empty uSearchResult only
   ''' triggers SortByLast and returns early, so the label is not changed on that path.
   ''' </summary>
   Public Function MergeAll(ByVal uSearchResult As AccPBSearchResult) As Int32

      On Error GoTo labError

      If uSearchResult.ContactCount = 0 Then
         SortByLast()
         Return 0
      End If

      ' When this result is empty it takes a copy of the other's rows, so the two results hold
      ' separate contact objects, and it ends flagged as last-name sorted; the forced sort runs
      ' only when the source was not already flagged that way.
      If Me.ContactCount = 0 Then
         rstContacts = uSearchResult.CopyOfContacts()
         If Not uSearchResult.IsSortedByLastName Then
            SortByLast(True)
         End If
         mbIsSortedByCompany = False
         mbIsSortedByName = False
         mbIsSortedByFirstName = False
         mbIsSortedByLastName = True
         Return 0
      End If


      'step 1: find which contacts to add
      Dim contactsForAdding As New List(Of ResultContact)
      For Each contactAdd As ResultContact In uSearchResult.rstContacts
         Dim contactThatIsInResult As ResultContact = rstContacts.Find(Function(p) p.id.Equals(contactAdd.id))
         If contactThatIsInResult Is Nothing Then
            'found a contact that is not in the result so add this one
            contactsForAdding.Add(contactAdd)
         End If
      Next

      'step 2: add the contacts that are not yet in the result
      If contactsForAdding.Count > 0 Then
         ' New objects carry only id, fn, ln and co, the same fields CopyOfContacts copies, so the
         ' two results never share contact objects.
         Dim oResultContact As ResultContact
         For Each contactAdd As ResultContact In contactsForAdding
            oResultContact = New ResultContact
            oResultContact.id = contactAdd.id
            oResultContact.fn = contactAdd.fn 'First
            oResultContact.ln = contactAdd.ln 'Last
            oResultContact.co = contactAdd.co 'Company
            rstContacts.Add(oResultContact)
         Next

         ' SortByLast is called without forceSort, so it reorders only when the list is not
         ' already flagged as last-name sorted; the flags below are set to last name either way.
         SortByLast()
         mbIsSortedByCompany = False
         mbIsSortedByName = False
         mbIsSortedByFirstName = False
         mbIsSortedByLastName = True

      End If

' Both success and the error handler end here, so the label is set even when the merge stops
' partway.
Labbyexit:
      DescriptionOfSearch = "(result of merge)"
      Exit Function

labError:
      ErrorDescription = "MergeAll failed. " & Err.Description
      MergeAll = -321
      Resume Labbyexit
   End Function

   ''' <summary>
   ''' Returns new ResultContact objects carrying id, fn, ln and co, or Nothing rather than an empty
   ''' list when there are no rows; MergeAll calls it only on a non-empty source.
   ''' </summary>
   Private Function CopyOfContacts() As List(Of ResultContact)
      If rstContacts?.Count > 0 Then
         Dim rstCopy As New List(Of ResultContact)
         For Each contact As ResultContact In rstContacts
            Dim contactNew As New ResultContact
            contactNew.id = contact.id
            contactNew.fn = contact.fn 'First
            contactNew.ln = contact.ln 'Last
            contactNew.co = contact.co 'Company
            rstCopy.Add(contactNew)
         Next
         Return rstCopy
      Else
         Return Nothing
      End If
   End Function

   Public Property SearchOn() As SearchOn_Enum
      Get
         Return miSearchOn
      End Get
      Set(Value As SearchOn_Enum)
         miSearchOn = Value
      End Set
   End Property

   ''' <summary>
   ''' Reports the flag taken from the last search; no sort method in this class sets it to True.
   ''' </summary>
   Public Function IsSortedByName() As Boolean
      Return mbIsSortedByName
   End Function


   Public Function IsSortedByLastName() As Boolean
      Return mbIsSortedByLastName
   End Function

   Public Function IsSortedByFirstName() As Boolean
      Return mbIsSortedByFirstName
   End Function

   Public Function IsSortedByCompany() As Boolean
      Return mbIsSortedByCompany
   End Function

   Public ReadOnly Property IsSearchOnWebsite() As Boolean
      Get
         Return miSearchOn = SearchOn_Enum.Website
      End Get
   End Property

   Public ReadOnly Property IsSearchOnCampaign() As Boolean
      Get
         Return miSearchOn = SearchOn_Enum.Campaign
      End Get
   End Property

   Public ReadOnly Property IsSearchOnCampaignGroup() As Boolean
      Get
         Return miSearchOn = SearchOn_Enum.CampaignGroup
      End Get
   End Property

   Public ReadOnly Property IsSearchOnImportFolder() As Boolean
      Get
         Return miSearchOn = SearchOn_Enum.ImportFolder
      End Get
   End Property

   ''' <summary>
   ''' Zero-based row access; an index outside 0 to ContactCount - 1 returns "" rather than
   ''' throwing, which the index-based check and remove methods build on.
   ''' </summary>
   Default Public ReadOnly Property EntryID(ByVal Index As Int32) As String
      Get
         On Error Resume Next
         Dim sEntryID As String = ""

         '-----------------------------
         'must be within range of data
         '-----------------------------
         If Index >= 0 AndAlso Index < ContactCount Then
            sEntryID = rstContacts.Item(Index).id
         End If

         Return sEntryID

      End Get

   End Property

   ''' <summary>
   ''' Fills all four ByRef outputs for a zero-based row, turning missing name parts into ""; an
   ''' out-of-range index or any error sets all four to "".
   ''' </summary>
   Public Sub GetName(ByVal Index As Int32, ByRef sEntryID As String, ByRef sFirst As String, ByRef sLast As String, ByRef sCompany As String)


      ' an index (zero based)
      On Error GoTo labError

      '-----------------------------
      'must be within range of data
      '-----------------------------
      If Index >= 0 AndAlso Index < ContactCount Then
         Dim objContact As ResultContact = rstContacts.Item(Index)
         sEntryID = objContact.id
         ' IIf returns Object, so ToString turns the chosen value back into a String.
         sFirst = IIf(objContact.fn Is Nothing, "", objContact.fn).ToString()
         sLast = IIf(objContact.ln Is Nothing, "", objContact.ln).ToString()
         sCompany = IIf(objContact.co Is Nothing, "", objContact.co).ToString()
      Else
         sEntryID = ""
         sFirst = ""
         sLast = ""
         sCompany = ""
      End If

Label0:
      On Error Resume Next

      Exit Sub

labError:
      sEntryID = ""
      sFirst = ""
      sLast = ""
      sCompany = ""

      Resume Label0

   End Sub

   ''' <summary>
   ''' Removes all columns and the color depth and empties both caches. The field and index arrays
   ''' keep their old contents; AddColumn overwrites them from slot 1 again.
   ''' </summary>
   Public Sub ClearColumns()
      On Error Resume Next
      mColumnCount = 0
      mColorCountMax = 0
      muColumnDatas.Clear()
      muColorDatas.Clear()
   End Sub

   Private Sub ClearColors()  'use to set column count max to zero
      On Error Resume Next
      mColorCountMax = 0
      muColorDatas.Clear()
   End Sub

   ''' <summary>
   ''' A change of depth clears the color cache only when the old depth was nonzero; going from 0 to
   ''' 2 keeps any cached entries, and setting the same value does nothing.
   ''' </summary>
   Public Sub SetColorCountMax(ByVal lColorCountMax As Int32)
      On Error Resume Next
      If mColorCountMax <> lColorCountMax Then
         If mColorCountMax <> 0 Then
            'this will clear Color Cache Data
            ClearColors()
         End If

         mColorCountMax = lColorCountMax
      End If
   End Sub

   ''' <summary>
   ''' Appends one column parsed from a data ID into a field ID and an index, and returns 0, or
   ''' -2112 on error. The column cache is emptied because every cached row array is sized for the
   ''' previous column count.
   ''' </summary>
   Public Function AddColumn(ByVal sDataID As String) As Int32

      On Error GoTo labError

      Dim sFieldID As String = ""
      Dim lFieldIndex As Int32
      ' Growing to mColumnCount + 1 before the increment leaves the upper bound equal to the new
      ' count; e.g. the first call sizes both arrays to slots 0 and 1 and writes slot 1.
      ReDim Preserve mColumnFieldID(mColumnCount + 1)
      ReDim Preserve mColumnIndex(mColumnCount + 1)

      AccPBFieldID.ParseDataID(sDataID, sFieldID, lFieldIndex)

      mColumnCount += 1
      mColumnFieldID(mColumnCount) = sFieldID
      mColumnIndex(mColumnCount) = lFieldIndex
      muColumnDatas.Clear()

Label0:
      On Error Resume Next

      Exit Function

labError:
      ErrorDescription = Err.Description
      AddColumn = -2112
      Resume Label0

   End Function

   ''' <summary>
   ''' Rebuilds a column's data ID for a one-based Index by appending the stored index when it is
   ''' above 0, e.g. field "PAD_City" with index 2 gives "PAD_City2" and index 0 gives "PAD_City";
   ''' outside 1 to ColumnCount it returns "".
   ''' </summary>
   Public Function GetColumn(ByVal Index As Int32) As String
      On Error Resume Next
      Dim sColumnDataID As String = ""
      If Index > 0 AndAlso Index <= mColumnCount Then
         sColumnDataID = mColumnFieldID(Index)

         If mColumnIndex(Index) > 0 Then
            sColumnDataID = sColumnDataID & mColumnIndex(Index).ToString
         End If

      End If
      Return sColumnDataID
   End Function

   ''' <summary>
   ''' Empties both caches while keeping the column definitions, so the next row requests reload
   ''' from the server.
   ''' </summary>
   Public Sub ClearColumnDataCache()
      On Error Resume Next
      muColumnDatas.Clear()
      muColorDatas.Clear()
   End Sub

   Public Sub ClearColorDataCache()
      On Error Resume Next
      muColorDatas.Clear()
   End Sub

   ''' <summary>
   ''' Updates the names of the matching row in place and drops that entry's cached column values,
   ''' so the next GetColumnDataByEntryIDNet reloads them. The color cache and the sort flags are
   ''' left as they are, though the new names may no longer fit the current order, and any exception
   ''' is swallowed.
   ''' </summary>
   Public Sub UpdateName(ByVal sEntryID As String, ByVal sFirst As String, ByVal sLast As String, ByVal sCompany As String)

      Try
         If rstContacts IsNot Nothing AndAlso rstContacts.Count > 0 Then
            Dim contact As ResultContact = rstContacts.Find(Function(p) p.id.Equals(sEntryID))
            If contact IsNot Nothing Then
               contact.fn = sFirst 'First
               contact.ln = sLast 'Last
               contact.co = sCompany 'Company

               If muColumnDatas.IsKeyValid(sEntryID) Then
                  muColumnDatas.Remove(sEntryID)
               End If
            End If
         End If
      Catch
      End Try
   End Sub

   ''' <summary>
   ''' Removes one entry from both caches, checking IsKeyValid first so an uncached ID is not passed
   ''' to Remove.
   ''' </summary>
   Public Sub ClearEntryColumnDataCache(ByVal sEntryID As String)
      On Error Resume Next
      If muColumnDatas.IsKeyValid(sEntryID) Then
         muColumnDatas.Remove(sEntryID)
      End If

      If muColorDatas.IsKeyValid(sEntryID) Then
         muColorDatas.Remove(sEntryID)
      End If
   End Sub

   Public Sub ClearEntryColorDataCache(ByVal sEntryID As String)
      On Error Resume Next
      If muColorDatas.IsKeyValid(sEntryID) Then
         muColorDatas.Remove(sEntryID)
      End If
   End Sub

   ''' <summary>
   ''' Returns one row's display values in sColumns, slot 0 being the entry ID and slots 1 to
   ''' ColumnCount the columns, loading from the server on a cache miss. bDataWasCached tells the
   ''' caller which path ran. The return value is 0, the loader's negative code, or -2112 when this
   ''' method itself fails.
   ''' </summary>
   Public Function GetColumnDataByEntryIDNet(ByVal sEntryID As String, ByRef sColumns() As String, Optional ByRef bDataWasCached As Boolean = False) As Int32

      On Error GoTo labError

      Dim sDesc As String = ""
      Dim lColumnCount As Int32
      Dim lReturnValue As Int32

      bDataWasCached = False
      If Not muColumnDatas.IsKeyValid(sEntryID) Then
         lReturnValue = LoadColumnDataCacheApi(sEntryID, sColumns)

         ' On a failed load the array grows to mColumnCount + 1 so slot 1 exists even with no
         ' columns, and it carries "Contact not found"; e.g. with 3 columns the caller gets 5
         ' slots.
         If lReturnValue <> 0 Then
            ReDim Preserve sColumns(mColumnCount + 1)
            sColumns(0) = sEntryID
            sColumns(1) = "Contact not found"
         End If

      Else

         bDataWasCached = True
         ' GetColumnData reports how many columns the cached row had; a mismatch with the current
         ' count resizes the array to slots 0 to ColumnCount, padding or trimming, and slot 0 is
         ' rewritten with the entry ID either way.
         muColumnDatas.Item(sEntryID).GetColumnData(sColumns, lColumnCount)
         If lColumnCount <> mColumnCount Then
            ReDim Preserve sColumns(mColumnCount)
         End If
         sColumns(0) = sEntryID
      End If

Label0:

      On Error Resume Next

      Return lReturnValue

labError:
      sDesc = Err.Description

      ' ToString() is the object's own; the class does not override it, so the text begins
      ' "QUAVABEX.AccPBSearchResult". The message is appended, so ErrorDescription accumulates
      ' across calls until a search resets it.
      ErrorDescription = ErrorDescription + ToString() + " : " + sDesc + " (" + Err.Number.ToString() + ")" + Environment.NewLine

      lReturnValue = -2112

      Resume Label0

   End Function

   ''' <summary>
   ''' Reads a row only from the column cache, never calling the server, and shapes sColumns the
   ''' same way as the cached path of GetColumnDataByEntryIDNet; any failure in the lookup appends
   ''' to ErrorDescription and returns -2112.
   ''' </summary>
   Public Function GetCachedColumnDataByEntryIDNet(ByVal sEntryID As String, ByRef sColumns() As String) As Int32

      On Error GoTo labError

      Dim sDesc As String = ""
      Dim lColumnCount As Int32
      Dim lReturnValue As Int32

      muColumnDatas.Item(sEntryID).GetColumnData(sColumns, lColumnCount)
      If lColumnCount <> mColumnCount Then
         ReDim Preserve sColumns(mColumnCount)
      End If
      sColumns(0) = sEntryID
Label0:

      On Error Resume Next

      Return lReturnValue

labError:
      sDesc = Err.Description

      ErrorDescription = ErrorDescription + ToString() + " : " + sDesc + " (" + Err.Number.ToString() + ")" + Environment.NewLine

      lReturnValue = -2112

      Resume Label0

   End Function

   ''' <summary>
   ''' Returns the color values for one entry from the color cache only, as mColorCountMax integers,
   ''' with lColorCount set to that count. It returns 0 with lColorCount 0 when colors are off or
   ''' the entry is not cached, so entries must be loaded first through LoadColorDataByEntryIDsApi.
   ''' </summary>
   Public Function GetColorDataByEntryIDNew(ByVal sEntryID As String, ByRef lColors() As Int32, ByRef lColorCount As Int32) As Int32

      On Error GoTo labError

      Dim sDesc As String = ""
      Dim lErrNum As Int32
      Dim lReturnValue As Int32

      Dim lColumnCount As Int32
      Dim sColumns() As String = Nothing

      lColorCount = 0

      If mColorCountMax > 0 Then

         If muColorDatas.IsKeyValid(sEntryID) Then
            muColorDatas.Item(sEntryID).GetColumnData(sColumns, lColumnCount)
            If lColumnCount <> mColorCountMax Then
               ReDim Preserve sColumns(mColorCountMax)
            End If

            ' Cached slots 1 to mColorCountMax become colors 0 to mColorCountMax - 1 through Val,
            ' which reads non-numeric text as 0; e.g. with a depth of 2 and cached values "1" and
            ' "2" the result is {1, 2}.
            ReDim lColors(mColorCountMax - 1)
            For i As Int32 = 1 To mColorCountMax
               lColors(i - 1) = CInt(Val(sColumns(i)))
            Next
            lColorCount = mColorCountMax
         End If

      End If


Label0:

      On Error Resume Next

      ' An error forces lColorCount back to 0 so callers do not read a partly filled lColors.
      If lReturnValue <> 0 Then
         lColorCount = 0
      End If


      Return lReturnValue

labError:
      lErrNum = Err.Number
      sDesc = Err.Description
      ErrorDescription = ErrorDescription + ToString() + " : " + sDesc + " (" + lErrNum.ToString() + ")" + Environment.NewLine
      lReturnValue = -2112
      Resume Label0
   End Function

   ''' <summary>
   ''' Fetches the current columns for one contact and stores the row in the column cache. sData is
   ''' sized to slots 0 to mColumnCount with the entry ID in slot 0 before the request, so callers
   ''' get that array even when the load fails. Returns 0, -101 for a failed call, -102 for a
   ''' denial, -103 when no contact comes back, or -2112 on an error.
   ''' </summary>
   Private Function LoadColumnDataCacheApi(ByVal sEntryID As String, ByRef sData() As String) As Int32

      On Error GoTo labError

      Dim sDesc As String = ""
      Dim lReturnValue As Int32

      ReDim sData(0 To mColumnCount)
      sData(0) = sEntryID

      Dim fieldList As New List(Of ContactData.FieldItem)
      For i As Int32 = 1 To mColumnCount
         Dim sendFieldItem As New ContactData.FieldItem 'use 0-based index numbers
         sendFieldItem.FieldID = mColumnFieldID(i) 'this is the base field for multi-value rows
         ' E.g. a column stored with index 2 is sent as FieldOrder 1, and one stored with index 0
         ' is sent as -1.
         sendFieldItem.FieldOrder = mColumnIndex(i) - 1
         fieldList.Add(sendFieldItem)
      Next

      Dim sendData As New ContactData.GetContactRequest
      sendData.aid = ApiCredentials.gApiAid
      sendData.sid = ApiCredentials.gApiSid
      sendData.tzid = TimeZoneInfo.Local.Id
      sendData.EntryID = sEntryID
      sendData.Fields = fieldList

      Dim apiSearch As New OaApiClient.ContactData.GetContact(ApiHttpClient.gApiHttpClient)
      If apiSearch.DoAction(sendData) <> 0 Then
         'failed API call
         lReturnValue = -101
         sDesc = apiSearch.HttpError.Message
      Else

         Dim resultData As ContactData.GetContactResult = apiSearch.ResultObject
         If resultData.PermissionDenied Then
            lReturnValue = -102
            sDesc = "Permission Denied"
         ElseIf resultData.Contact Is Nothing Then
            lReturnValue = -103
            sDesc = "Contact is null"
         Else

            ' The entry ID is put in front so server values line up with slots 1 onward, the
            ' layout every row reader expects.
            If resultData.Contact.Values Is Nothing Then
               resultData.Contact.Values = New List(Of String)
               resultData.Contact.Values.Add(sEntryID)
            Else
               resultData.Contact.Values.Insert(0, sEntryID)
            End If

            'fillout the rest of the values with blanks
            Dim lStartValue As Int32 = resultData.Contact.Values.Count
            ' Padding runs from the current count up to mColumnCount so the list has at least
            ' mColumnCount + 1 items; e.g. with 3 columns and 2 values returned, the list is 3
            ' long after the insert and one "" is added. A longer list is kept as it is.
            For i As Int32 = lStartValue To mColumnCount
               resultData.Contact.Values.Add("")
            Next

            sData = resultData.Contact.Values.ToArray

            'now add found properties to the cache
            Dim oData As New AccPBColumnData
            oData.EntryID = sEntryID
            ' The row is cached only after a successful load, so a failed entry is requested again
            ' on its next lookup.
            oData.SetColumnData(sData, mColumnCount)
            muColumnDatas.AddFast(oData)
         End If
      End If

Label0:

      On Error Resume Next

      Return lReturnValue

labError:
      sDesc = Err.Description
      ErrorDescription = ErrorDescription + ToString() + " : " + sDesc + " (" + Err.Number.ToString() + ")" + Environment.NewLine
      lReturnValue = -2112
      Resume Label0
   End Function


   ''' <summary>
   ''' This sub will try to load as many color data as possible, up to lEidCountMax, without reloading any of the entryids that are already cached 
   ''' </summary>
   ''' <param name="sEntryIDs"></param>
   ''' <param name="lEidCount"></param>
   ''' <param name="lEidCountMax"></param>
   ''' <returns></returns>
   Public Function LoadColorDataByEntryIDsApi(ByVal sEntryIDs() As String, ByVal lEidCount As Int32, ByVal sUserFolderIDs As List(Of String), ByVal sFirmFolderIDs As List(Of String), ByVal lEidCountMax As Int32) As Int32

      On Error GoTo labError

      Dim sDesc As String = ""
      Dim lReturnValue As Int32

      Dim sEID As String = ""

      'First pass: put all entryids into the list of entryids that do not have color data
      Dim sUnloadedEntryIDs As New List(Of String)

      ' When lEidCountMax exceeds lEidCount, sEntryIDs must hold at least lEidCountMax items,
      ' because the second pass reads up to index lEidCountMax - 1; a shorter array fails into the
      ' handler with -2112 and nothing is loaded.
      For i As Int32 = 0 To lEidCount - 1
         sEID = sEntryIDs(i)
         If Not muColorDatas.IsKeyValid(sEID) Then
            'this one is not in cache yet so place it the unloaded list
            sUnloadedEntryIDs.Add(sEID)
         End If
      Next

      'Second pass, put the remaining items in.
      If sUnloadedEntryIDs.Count > 0 AndAlso lEidCountMax > lEidCount Then
         ' The look-ahead range is added only when at least one of the first lEidCount IDs is
         ' uncached, so a fully cached page costs no request; e.g. with 20 visible and a maximum
         ' of 50, one missing visible ID is sent together with every uncached ID among slots 20 to
         ' 49 in one call.
         For i As Int32 = lEidCount To lEidCountMax - 1
            sEID = sEntryIDs(i)
            If Not muColorDatas.IsKeyValid(sEID) Then
               'this one is not in cache yet so place it the unloaded list
               sUnloadedEntryIDs.Add(sEID)
            End If
         Next
      End If

      '-----------------------------------------
      'finally load the contact cache
      '-----------------------------------------
      If sUnloadedEntryIDs.Count > 0 Then
         ' The loader's code is returned, or 0 when nothing needed loading.
         lReturnValue = LoadColorDataCacheByEntryIDsApi(sUnloadedEntryIDs, sUserFolderIDs, sFirmFolderIDs)

      End If

Label0:
      On Error Resume Next

      Return lReturnValue

labError:
      sDesc = Err.Description
      ErrorDescription = ErrorDescription + ToString() + " : " + sDesc + " (" + Err.Number.ToString() + ")" + Environment.NewLine
      lReturnValue = -2112
      Resume Label0
   End Function

   ''' <summary>
   ''' Sends the entry IDs with the user and company folder ID lists in one GetColorList call and
   ''' records "1" for each ID returned in UserFolderEntryIDs and "2" for each in
   ''' CompanyFolderEntryIDs. No request is sent when mColorCountMax is 0, no IDs are given, or both
   ''' folder lists are empty. Returns 0, -101, -102 or -2112 like the column loader.
   ''' </summary>
   Private Function LoadColorDataCacheByEntryIDsApi(ByVal sEntryIDs As List(Of String), ByVal sUserFolderIDs As List(Of String), ByVal sFirmFolderIDs As List(Of String)) As Int32

      On Error GoTo labError

      Dim sDesc As String = ""
      Dim lReturnValue As Int32
      Dim bHaveColorData As Boolean = False

      '-----------------------------------------
      'load appropriate return fields first
      '-----------------------------------------
      If mColorCountMax > 0 AndAlso sEntryIDs?.Count > 0 AndAlso (sUserFolderIDs?.Count > 0 OrElse sFirmFolderIDs?.Count > 0) Then
         'if here, then load the colors
         bHaveColorData = True

         Dim sendData As New ContactData.GetColorListRequest
         sendData.aid = ApiCredentials.gApiAid
         sendData.sid = ApiCredentials.gApiSid
         sendData.tzid = TimeZoneInfo.Local.Id
         sendData.EntryIDs = sEntryIDs
         sendData.UserFolderIDs = sUserFolderIDs
         sendData.CompanyFolderIDs = sFirmFolderIDs

         Dim apiSearch As New OaApiClient.ContactData.GetColorList(ApiHttpClient.gApiHttpClient)

         'Execute the API call
         If apiSearch.DoAction(sendData) <> 0 Then
            'failed API call
            lReturnValue = -101
            sDesc = apiSearch.HttpError.Message
         Else

            Dim resultData As ContactData.GetColorListResult = apiSearch.ResultObject

            ' Check for access permissions
            If resultData.PermissionDenied Then
               lReturnValue = -102
               sDesc = "Permission Denied"
            Else

               Dim oData As AccPBColumnData
               Dim lColorValue As String = "1" 'user folder color; see enum CdTableIndexes
               If resultData.UserFolderEntryIDs?.Count > 0 Then
                  For Each sEntryID As String In resultData.UserFolderEntryIDs
                     ' An entry already cached gets each marker at most once, so an ID returned in
                     ' both lists carries both "1" and "2"; a new entry starts with its own ID in
                     ' slot 0.
                     If muColorDatas.IsKeyValid(sEntryID) Then
                        oData = muColorDatas.Item(sEntryID)
                        If Not oData.IsInColumnData(lColorValue) Then
                           oData.AddToColumnData(lColorValue)
                        End If
                     Else
                        oData = New AccPBColumnData
                        oData.EntryID = sEntryID
                        oData.SetColumnDataItem(sEntryID, 0)
                        oData.AddToColumnData(lColorValue)
                        muColorDatas.AddFast(oData)
                     End If
                  Next
               End If

               lColorValue = "2" 'company folder color; see enum CdTableIndexes
               If resultData.CompanyFolderEntryIDs?.Count > 0 Then
                  For Each sEntryID As String In resultData.CompanyFolderEntryIDs
                     If muColorDatas.IsKeyValid(sEntryID) Then
                        oData = muColorDatas.Item(sEntryID)
                        If Not oData.IsInColumnData(lColorValue) Then
                           oData.AddToColumnData(lColorValue)
                        End If
                     Else
                        oData = New AccPBColumnData
                        oData.EntryID = sEntryID
                        oData.SetColumnDataItem(sEntryID, 0)
                        oData.AddToColumnData(lColorValue)
                        muColorDatas.AddFast(oData)
                     End If
                  Next
               End If

            End If
         End If

      End If
' Both success and the error handler continue here. After a successful or skipped request, each
' non-blank requested ID still missing from the cache gets an entry holding only its ID, so it
' reads as no colors and is not requested again by LoadColorDataByEntryIDsApi; after a failure
' nothing is added, so those IDs are retried.
Label1:
      On Error Resume Next

      'for items not found on the server we will add blank strings
      For Each sEntryID In sEntryIDs
         If lReturnValue = 0 AndAlso Not String.IsNullOrWhiteSpace(sEntryID) Then
            If Not muColorDatas.IsKeyValid(sEntryID) Then
               Dim oData As New AccPBColumnData
               oData.EntryID = sEntryID
               oData.SetColumnDataItem(sEntryID, 0)
               muColorDatas.AddFast(oData)
            End If
         End If
      Next

      Return lReturnValue

labError:
      sDesc = Err.Description
      ErrorDescription = ErrorDescription + ToString() + " : " + sDesc + " (" + Err.Number.ToString() + ")" + Environment.NewLine
      lReturnValue = -2112
      Resume Label1
   End Function


   Public Sub ClearAllChecked()
      On Error Resume Next
      mIsChecked.Clear()
   End Sub

   Public Function IsCheckedByEntryID(ByVal sEntryID As String) As Boolean

      On Error Resume Next
      Dim bValue As Boolean = False
      bValue = mIsChecked.Contains(sEntryID)

      Return bValue

   End Function

   ''' <summary>
   ''' Adds an ID at most once and removes it if present, so repeated checks do not create
   ''' duplicates that CheckedCount would count twice.
   ''' </summary>
   Private Sub SetCheckedByEntryID(ByVal sEntryID As String, ByVal bCheck As Boolean)
      On Error Resume Next
      If bCheck Then
         'check
         If Not mIsChecked.Contains(sEntryID) Then
            mIsChecked.Add(sEntryID)
         End If
      Else
         'uncheck
         mIsChecked.Remove(sEntryID)
      End If
   End Sub

   ''' <summary>
   ''' Maps the zero-based row to its entry ID through the default EntryID property before checking.
   ''' </summary>
   Public Sub SetCheckedByIndex(ByVal Index As Int32, ByVal bCheck As Boolean)
      On Error Resume Next
      Dim sEntryID As String = ""
      sEntryID = Me.EntryID(Index)
      SetCheckedByEntryID(sEntryID, bCheck)
   End Sub

   ''' <summary>
   ''' Checks or unchecks rows lStart to lEnd inclusive by entry ID; nothing happens when lStart is
   ''' negative or above lEnd.
   ''' </summary>
   Public Sub SetCheckedByRange(ByVal lStart As Int32, ByVal lEnd As Int32, ByVal bCheck As Boolean)
      On Error Resume Next
      Dim sEntryID As String = ""

      If lStart >= 0 AndAlso lStart <= lEnd Then
         For i As Int32 = lStart To lEnd
            sEntryID = Me.EntryID(i)
            SetCheckedByEntryID(sEntryID, bCheck)
         Next
      End If

   End Sub

   ''' <summary>
   ''' Returns the new state: True when the ID was just added, False when it was just removed.
   ''' </summary>
   Private Function ToggleCheckedByEntryID(ByVal sEntryID As String) As Boolean
      On Error Resume Next
      If mIsChecked.Contains(sEntryID) Then
         'was checked, but now unchecked
         mIsChecked.Remove(sEntryID)
         Return False
      Else
         mIsChecked.Add(sEntryID)
         Return True
      End If
   End Function

   Public Function ToggleCheckedByIndex(ByVal Index As Int32) As Boolean

      On Error Resume Next

      Dim sEntryID As String = ""
      sEntryID = Me.EntryID(Index)

      Return ToggleCheckedByEntryID(sEntryID)

   End Function

   ''' <summary>
   ''' Recreates the checked list when it is Nothing, so the count is 0 rather than an error.
   ''' </summary>
   Public Function CheckedCount() As Int32

      On Error Resume Next
      If mIsChecked Is Nothing Then
         mIsChecked = New List(Of String)
      End If

      Return mIsChecked.Count

   End Function

   ''' <summary>
   ''' Removes every unchecked row and returns True when anything was removed. With no checks it
   ''' clears the whole result, since keeping the checked rows then keeps none. Afterwards the
   ''' checks are emptied; e.g. 10 rows with 3 checked leave 3 rows labelled "partial listing".
   ''' </summary>
   Public Function KeepCheckedEntries() As Boolean
      On Error GoTo labError

      Dim bDeletedAtLeastOne As Boolean = False

      Dim lOriginalContactCount As Int32 = Me.ContactCount
      If lOriginalContactCount > 0 Then

         Dim lCheckedCount As Int32 = mIsChecked.Count
         If lCheckedCount > 0 Then

            ' The loop runs from the last index down so RemoveAt never shifts a row that has not
            ' been visited yet.
            For lIndexNow = lOriginalContactCount - 1 To 0 Step -1
               Dim objResultContact = rstContacts.Item(lIndexNow)
               If Not IsCheckedByEntryID(objResultContact.id) Then
                  'delete item
                  rstContacts.RemoveAt(lIndexNow)
                  bDeletedAtLeastOne = True
               End If
            Next

            mIsChecked.Clear()

            If bDeletedAtLeastOne Then
               If lOriginalContactCount > lCheckedCount Then
                  DescriptionOfSearch = PARTIAL_LISTING
               Else
                  DescriptionOfSearch = ""
               End If
            End If
         Else
            ClearSearchResult()
            bDeletedAtLeastOne = True
         End If
      End If
Label0:
      On Error Resume Next
      Return bDeletedAtLeastOne

labError:
      bDeletedAtLeastOne = False
      Resume Label0
   End Function

   ''' <summary>
   ''' Removes every checked row and returns True when anything was removed; every row checked
   ''' clears the result, and no checks change nothing. E.g. 10 rows with 3 checked leave 7 rows
   ''' labelled "partial listing" and an empty checked list.
   ''' </summary>
   Public Function KeepUncheckedEntries() As Boolean
      On Error GoTo labError

      Dim bDeletedAtLeastOne As Boolean = False

      Dim lOriginalContactCount As Int32 = Me.ContactCount
      If lOriginalContactCount > 0 Then

         Dim lCheckedCount As Int32 = mIsChecked.Count
         If lCheckedCount = lOriginalContactCount Then
            ClearSearchResult()
            bDeletedAtLeastOne = True
         ElseIf lCheckedCount > 0 Then

            For lIndexNow As Int32 = lOriginalContactCount - 1 To 0 Step -1
               Dim objResultContact = rstContacts.Item(lIndexNow)
               If IsCheckedByEntryID(objResultContact.id) Then
                  'delete item
                  rstContacts.RemoveAt(lIndexNow)
                  bDeletedAtLeastOne = True
               End If
            Next

            mIsChecked.Clear()

            If bDeletedAtLeastOne Then
               If lOriginalContactCount > lCheckedCount Then
                  DescriptionOfSearch = PARTIAL_LISTING
               Else
                  DescriptionOfSearch = ""
               End If
            End If
         End If
      End If
Label0:
      On Error Resume Next
      Return bDeletedAtLeastOne

labError:
      bDeletedAtLeastOne = False
      Resume Label0

   End Function

   ''' <summary>
   ''' Rebuilds the checked list from the rows in display order, so CheckedEntryID then returns rows
   ''' in that order.
   ''' </summary>
   Public Sub SetAllChecked()
      On Error GoTo labError
      Dim lCheckedCount As Int32

      mIsChecked.Clear()

      lCheckedCount = Me.ContactCount
      If lCheckedCount > 0 Then

         For lIndex As Int32 = 0 To lCheckedCount - 1
            Dim objResultContact = rstContacts(lIndex)
            mIsChecked.Add(objResultContact.id)
         Next
      End If
Label0:
      On Error Resume Next
      Exit Sub

labError:
      Resume Label0
   End Sub

   ''' <summary>
   ''' Indexes the checked list in the order IDs were checked, not row order; an index out of range
   ''' returns "".
   ''' </summary>
   Public Function CheckedEntryID(ByVal lCheckedIndex As Int32) As String

      On Error Resume Next
      Dim sEntryID As String = ""
      If lCheckedIndex >= 0 Then
         If mIsChecked IsNot Nothing Then
            If mIsChecked.Count > lCheckedIndex Then
               sEntryID = mIsChecked.Item(lCheckedIndex)
            End If
         End If
      End If
      Return sEntryID


   End Function

   ''' <summary>
   ''' Copies checked IDs lStart to lEnd inclusive into a new zero-based array and returns 0, e.g. 2
   ''' to 4 gives three slots. An invalid range returns -1 with ErrorDescription set and leaves
   ''' sEntryIDs unchanged, and an exception returns -2.
   ''' </summary>
   Public Function GetCheckedEntryIDs(ByVal lStart As Int32, ByVal lEnd As Int32, ByRef sEntryIDs() As String) As Int32

      Dim lReturnValue As Int32

      Try
         If lStart >= 0 AndAlso lStart <= lEnd AndAlso lEnd < Me.CheckedCount Then
            ReDim sEntryIDs(lEnd - lStart)
            For i As Int32 = lStart To lEnd
               sEntryIDs(i - lStart) = Me.CheckedEntryID(i)
            Next
         Else
            lReturnValue = -1
            ErrorDescription = "Error in GetCheckedEntryIDs: Contacts object is not set"
         End If

      Catch ex As Exception
         lReturnValue = -2
         ErrorDescription = "Error in GetCheckedEntryIDs: " & ex.ToString
      End Try

      Return lReturnValue

   End Function

   ''' <summary>
   ''' Returns Nothing, not an empty list, when nothing is checked.
   ''' </summary>
   Public Function GetCheckedEntryIDsAsList() As List(Of String)

      Dim entryIDs As List(Of String) = Nothing
      Dim lContactCount As Int32 = CheckedCount()
      If lContactCount > 0 Then
         entryIDs = New List(Of String)
         For i As Int32 = 0 To lContactCount - 1
            entryIDs.Add(CheckedEntryID(i))
         Next
      End If

      Return entryIDs
   End Function

   ''' <summary>
   ''' Returns the zero-based row of an entry ID, or -1. The ID must pass AccGuidHelper's check for
   ''' the "B" format and a non-null GUID, and rows are matched by string equality with the stored
   ''' id.
   ''' </summary>
   Public Function EntryIDIndex(ByVal sEntryID As String) As Int32
      'returns the row index with entryid
      On Error Resume Next
      Dim lReturnValue As Int32 = -1
      Dim i As Int32

      If AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") Then
         If rstContacts IsNot Nothing AndAlso rstContacts.Count > 0 Then

            i = 0
            For Each contact As ResultContact In rstContacts
               If contact.id = sEntryID Then
                  Return i
               End If
               i += 1
            Next
         End If
      End If

      Return lReturnValue

   End Function

   ''' <summary>
   ''' Removes the first row with this entry ID, unchecks it, and returns True if a row went; the ID
   ''' is validated as in EntryIDIndex. A result that had more than one row is labelled "partial
   ''' listing" afterwards, while removing the only row leaves an empty label.
   ''' </summary>
   Public Function RemoveEntryByEntryID(ByVal sEntryID As String) As Boolean

      On Error GoTo labError
      Dim bEntryWasRemoved As Boolean

      '-----------------------------------------------
      'remove actual entry
      '-----------------------------------------------
      If AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") Then
         'entryID is valid guid and is not null guid

         Dim lOriginalContactCount As Int32 = Me.ContactCount
         If lOriginalContactCount > 0 Then

            For i As Int32 = 0 To lOriginalContactCount - 1
               Dim objResultContact = rstContacts.Item(i)
               If objResultContact.id = sEntryID Then
                  'delete item
                  rstContacts.RemoveAt(i)
                  bEntryWasRemoved = True

                  SetCheckedByEntryID(sEntryID, False)
                  ' Exit For stops the scan right after RemoveAt; continuing would run to the
                  ' original count and index past the shortened list.
                  Exit For
               End If
            Next

            If bEntryWasRemoved Then
               If lOriginalContactCount > 1 Then
                  DescriptionOfSearch = PARTIAL_LISTING
               Else
                  DescriptionOfSearch = ""
               End If
            End If

         End If
      End If

Label0:

      On Error Resume Next
      Return bEntryWasRemoved

labError:
      bEntryWasRemoved = False
      Resume Label0

   End Function

   ''' <summary>
   ''' Resolves the row to an entry ID first, so removal follows RemoveEntryByEntryID's validation
   ''' and labelling.
   ''' </summary>
   Public Function RemoveEntryByIndex(ByVal Index As Int32) As Boolean
      On Error Resume Next

      Return RemoveEntryByEntryID(Me.EntryID(Index))

   End Function

   ''' <summary>
   ''' Copies entry IDs of rows lStart to lEnd inclusive into a new zero-based array. An invalid or
   ''' out-of-range request leaves sEntryIDs untouched and still returns 0, so callers have to check
   ''' the array themselves; only an exception gives -2.
   ''' </summary>
   Public Function GetEntryIDs(ByVal lStart As Int32, ByVal lEnd As Int32, ByRef sEntryIDs() As String) As Int32

      Dim lReturnValue As Int32

      Try
         If lStart >= 0 AndAlso lStart <= lEnd Then
            Dim lContactCount As Int32 = Me.ContactCount
            If lEnd < lContactCount Then
               ReDim sEntryIDs(lEnd - lStart)
               For i As Int32 = lStart To lEnd
                  sEntryIDs(i - lStart) = rstContacts.Item(i).id
               Next
            End If
         End If

      Catch ex As Exception
         lReturnValue = -2
         ErrorDescription = "Error in GetEntryIDs: " & ex.ToString
      End Try

      Return lReturnValue

   End Function

   ''' <summary>
   ''' Returns the row IDs in display order, or Nothing when there are no rows; SearchSortByFields
   ''' stores this list in user temp.
   ''' </summary>
   Public Function GetEntryIDListCollection() As List(Of String)

      Dim entryIDs As List(Of String) = Nothing

      Dim lContactCount As Int32 = Me.ContactCount
      If lContactCount > 0 Then
         entryIDs = New List(Of String)
         For i As Int32 = 0 To lContactCount - 1
            entryIDs.Add(rstContacts.Item(i).id)
         Next
      End If

      Return entryIDs

   End Function

   ''' <summary>
   ''' Fills four parallel zero-based arrays for rows lStart to lEnd inclusive, turning missing name
   ''' parts into ""; e.g. rows 5 to 9 give five slots each, with slot 0 holding row 5. An invalid
   ''' range leaves all four arrays untouched and returns 0, and an error returns -2.
   ''' </summary>
   Public Function GetEntryIDsAndNames(ByVal lStart As Int32, ByVal lEnd As Int32, ByRef sEntryIDs() As String, ByRef sLasts() As String, ByRef sFirsts() As String, ByRef sComps() As String) As Int32

      Dim lReturnValue As Int32

      On Error GoTo labError

      If lStart >= 0 AndAlso lStart <= lEnd Then
         Dim lContactCount As Int32 = Me.ContactCount
         If lEnd < lContactCount Then
            Dim lLength As Int32 = lEnd - lStart
            ReDim sEntryIDs(lLength)
            ReDim sLasts(lLength)
            ReDim sFirsts(lLength)
            ReDim sComps(lLength)

            For i As Int32 = lStart To lEnd
               Dim objResultContact = rstContacts.Item(i)
               sEntryIDs(i - lStart) = objResultContact.id
               sLasts(i - lStart) = IIf(objResultContact.ln Is Nothing, "", objResultContact.ln).ToString()
               sFirsts(i - lStart) = IIf(objResultContact.fn Is Nothing, "", objResultContact.fn).ToString()
               sComps(i - lStart) = IIf(objResultContact.co Is Nothing, "", objResultContact.co).ToString()
            Next
         End If
      End If

Label0:
      On Error Resume Next

      Return lReturnValue

labError:
      lReturnValue = -2
      Resume Label0

   End Function

   ''' <summary>
   ''' Builds the field IDs that may be offered as columns: fixed name, address, phone, email, web
   ''' and audit fields, then one "PCS_" entry per custom field, then category fields when
   ''' requested. lCount ends as the number of filled slots and the array can be longer, so callers
   ''' read only slots 0 to lCount - 1.
   ''' </summary>
   Public Sub LoadValidColumnFields(ByRef sFields() As String,
                                    ByRef lCount As Int32,
                                    ByVal bIncludeCats As Boolean,
                                    ByVal uFields As DorvaZa.FieldList.ContactEditListResult,
                                    ByRef uCategoryCache As DorvaZa.CatCache.CacheListResult,
                                    Optional bShowCreateBy As Boolean = True)

      On Error GoTo labError

      ' The fixed part counts 8 name fields, 30 address fields, 24 phone fields, 3 email and 3 web
      ' fields, then 3 audit fields plus 2 when bShowCreateBy is True, so lCount reaches 71 or 73
      ' before custom fields, inside the 201 slots allocated here.
      lCount = 0
      ReDim sFields(200)

      'name
      sFields(lCount) = "PEX_NameLF"
      lCount = lCount + 1

      sFields(lCount) = "PNA_Title"
      lCount = lCount + 1
      sFields(lCount) = "PNA_First"
      lCount = lCount + 1
      sFields(lCount) = "PNA_Middle"
      lCount = lCount + 1
      sFields(lCount) = "PNA_Last"
      lCount = lCount + 1
      sFields(lCount) = "PNA_Post"
      lCount = lCount + 1
      sFields(lCount) = "PNA_Company"
      lCount = lCount + 1
      sFields(lCount) = "PNA_ReferBy"
      lCount = lCount + 1

      'addresses
      For i = 1 To 3
         sFields(lCount) = "PAD_Position" & i.ToString
         lCount = lCount + 1
         sFields(lCount) = "PAD_Dept" & i.ToString
         lCount = lCount + 1
         sFields(lCount) = "PAD_Company" & i.ToString
         lCount = lCount + 1
         sFields(lCount) = "PAD_StreetA" & i.ToString
         lCount = lCount + 1
         sFields(lCount) = "PAD_StreetB" & i.ToString
         lCount = lCount + 1
         sFields(lCount) = "PAD_City" & i.ToString
         lCount = lCount + 1
         sFields(lCount) = "PAD_State" & i.ToString
         lCount = lCount + 1
         sFields(lCount) = "PAD_Zip" & i.ToString
         lCount = lCount + 1
         sFields(lCount) = "PAD_Country" & i.ToString
         lCount = lCount + 1
         sFields(lCount) = "PAD_County" & i.ToString
         lCount = lCount + 1
      Next

      'phones
      For i = 1 To 6
         sFields(lCount) = "PEX_PhoneRev" & i.ToString
         lCount = lCount + 1
         sFields(lCount) = "PPH_Country" & i.ToString
         lCount = lCount + 1
         sFields(lCount) = "PPH_AreaCode" & i.ToString
         lCount = lCount + 1
         sFields(lCount) = "PPH_Number" & i.ToString
         lCount = lCount + 1
      Next

      'email
      For i = 1 To 3
         sFields(lCount) = "PEM_Address" & i.ToString
         lCount = lCount + 1
      Next

      'weblinks
      For i = 1 To 3
         sFields(lCount) = "PWB_Address" & i.ToString
         lCount = lCount + 1
      Next

      sFields(lCount) = "PNA_OwnerName"
      lCount = lCount + 1
      If bShowCreateBy Then
         sFields(lCount) = "PNA_CreateName"
         lCount = lCount + 1
      End If
      sFields(lCount) = "PNA_CreateDate"
      lCount = lCount + 1
      If bShowCreateBy Then
         sFields(lCount) = "PNA_LastEditName"
         lCount = lCount + 1
      End If
      sFields(lCount) = "PNA_LastEditDate"
      lCount = lCount + 1

      '---------------------------------------------
      'custom fields
      '---------------------------------------------
      If uFields?.CustomFields?.Count > 0 Then
         ' The upper bound becomes exactly lCount plus the custom count, which may shrink the
         ' array from 201 slots but leaves room for every custom field; e.g. 73 fixed and 5 custom
         ' fields give upper bound 78 and lCount 78 after the loop.
         ReDim Preserve sFields(lCount + uFields.CustomFields.Count)
         For Each customField As DorvaZa.FieldList.ContactEditCustomItem In uFields.CustomFields
            sFields(lCount) = "PCS_" + customField.FieldID
            lCount += 1
         Next
      End If


      '---------------------------------------------
      'categories
      '---------------------------------------------
      If bIncludeCats Then
         If uCategoryCache?.CatList?.Count > 0 Then
            ' Each pair of category fields is preceded by a resize to lCount + 2, giving two free
            ' slots; the first pair uses the fixed ID, and one more pair is added for each cached
            ' category whose ParentCatID equals that same ID, so two such categories add 6 fields
            ' in all.
            ReDim Preserve sFields(lCount + 2)
            'if here, then fill the array with category field ids
            sFields(lCount) = "PCA_One{00000000-0000-0000-0000-000000000000}"
            lCount = lCount + 1
            sFields(lCount) = "PCA_All{00000000-0000-0000-0000-000000000000}"
            lCount = lCount + 1

            For Each catItem As DorvaZa.CatCache.CacheItem In uCategoryCache.CatList
               If catItem.ParentCatID = "{00000000-0000-0000-0000-000000000000}" Then
                  ReDim Preserve sFields(lCount + 2)
                  sFields(lCount) = "PCA_One" & catItem.CatID
                  lCount = lCount + 1
                  sFields(lCount) = "PCA_All" & catItem.CatID
                  lCount = lCount + 1

                  ' Stops adding categories once more than 2000 fields are listed.
                  If lCount > 2000 Then
                     Exit For
                  End If
               End If
            Next

         End If
      End If


      On Error Resume Next
      Exit Sub

' Resume Next skips only the failing statement and carries on with the rest of the list.
labError:
      Resume Next
   End Sub

   ''' <summary>
   ''' A Guid value is formatted with "B" (braces and hyphens) in upper case; anything else is
   ''' converted from its ToString text to the "B" format by AccGuidHelper.
   ''' </summary>
   Protected Function myReadGuid(ByVal obj As Object) As String
      If TypeOf obj Is Guid Then
         Dim uGuid As Guid = obj
         Return uGuid.ToString("B").ToUpper
      Else
         Return AccGuidHelper.ConvertGuidFormat(obj.ToString, "B")
      End If
   End Function

   ''' <summary>
   ''' Resets all sort levels to empty and ascending, ready for a new set from SortByFieldsAdd.
   ''' </summary>
   Public Sub SortByFieldsClear()
      On Error Resume Next
      For i As Int32 = 0 To constSortByMax - 1
         msSortByField(i) = ""
         mbSortByDescending(i) = False
      Next
   End Sub

   ''' <summary>
   ''' Puts a valid field into the first empty sort level and returns True; it returns False, the
   ''' function default, when the field fails PBSearchSortBy's check or all levels are taken. Levels
   ''' fill in call order, e.g. Last then First makes Last the primary sort.
   ''' </summary>
   Public Function SortByFieldsAdd(ByVal sFieldID As String, ByVal bDescending As Boolean) As Boolean
      On Error Resume Next
      If PBSearchSortBy.IsValidSortByNet(sFieldID) Then
         For i As Int32 = 0 To constSortByMax - 1
            If msSortByField(i).Length = 0 Then
               msSortByField(i) = sFieldID
               mbSortByDescending(i) = bDescending
               Return True
            End If
         Next
      End If
   End Function

   ''' <summary>
   ''' Applies the configured sort levels to the current rows, locally when IsSortInPlace allows and
   ''' otherwise on the server. Returns 0 when sorted or when nothing needed doing, the code from
   ''' the user-temp store or the server sort, or 1 on an unexpected error.
   ''' </summary>
   Public Function SearchSortByFields(ByVal bForceDataReload As Boolean) As Int32

      Dim lReturnValue As Int32

      On Error GoTo labError

      ErrorDescription = ""

      ' With rstContacts Nothing the comparison gives Nothing, which If treats as False, so the
      ' Else branch runs and the levels are still validated.
      If rstContacts?.Count <= 1 Then
         '-------------------------------------
         '0 or 1 contact found, no need to sort
         '-------------------------------------

      Else

         '--------------------------------------
         'validate the sort by fields
         '--------------------------------------
         Dim lSortByCount As Int32 = 0
         ' Validation cuts the levels at the first empty or invalid one, so only a leading run
         ' counts; e.g. Last, "", First keeps only Last, and an invalid first level clears all
         ' three.
         For i As Int32 = 0 To constSortByMax - 1
            If i > 0 AndAlso msSortByField(i - 1).Length = 0 Then
               msSortByField(i) = ""
            ElseIf Not PBSearchSortBy.IsValidSortByNet(msSortByField(i)) Then
               msSortByField(i) = ""
            Else
               lSortByCount += 1
            End If
         Next

         If lSortByCount = 0 Then
            '------------------------
            'nothing to sort by
            '------------------------
         Else

            '-------------------------------------------
            'now see if we can sort in place
            '-------------------------------------------
            Dim bSortIsInPlace As Boolean = IsSortInPlace(bForceDataReload, lSortByCount)

            ' IsSortInPlace lets a primary field other than PNA_First, PNA_Last or PNA_Company
            ' through only when it is PNA_Eid, so Case Else is the entry-ID sort; the name cases
            ' match their comparers' key order: last then first, first then last, company then
            ' last.
            If bSortIsInPlace Then
               'sort in place for this special case
               Select Case msSortByField(0) 'primary sort field
                  Case "PNA_Last"
                     SortByLast()
                  Case "PNA_First"
                     SortByFirst()
                  Case "PNA_Company"
                     SortByCompanyListing(True)
                  Case Else
                     SortByEntryID(mbSortByDescending(0), True)
               End Select

            Else
               'sort needs to happen on server
               'first store the base list of ids into the client db usertemp table
               Dim sUserID = ApiCredentials.gApiUid
               Dim lCacheItemtype As Int32 = 0
               lReturnValue = UserTempAddEntryIDs(sUserID, lCacheItemtype, GetEntryIDListCollection, True)
               If lReturnValue = 0 Then
                  lReturnValue = SearchSortByUserTempApi(msSortByField(0), msSortByField(1), msSortByField(2), lCacheItemtype, mbSortByDescending(0), mbSortByDescending(1), mbSortByDescending(2))
               End If

            End If

         End If

      End If


Label0:
      On Error Resume Next

      Return lReturnValue

labError:
      lReturnValue = 1
      Resume Label0

   End Function

   ''' <summary>
   ''' Decides whether the local comparers give the requested order. A forced reload always goes to
   ''' the server, and a PNA_Eid primary is always local in either direction. Otherwise every level
   ''' must be ascending and one of first, last or company, and with two or more levels only
   ''' Last-First, First-Last or Company-Last as the first two stay local. E.g. Last, First, Company
   ''' ascending is local, while Company, First goes to the server.
   ''' </summary>
   Private Function IsSortInPlace(ByVal bForceDataReload As Boolean, ByVal fieldCount As Int32) As Boolean
      Dim bSortIsInPlace As Boolean = False

      If Not bForceDataReload Then

         'sort is in place by default if eid is primary sort and is ascending
         bSortIsInPlace = True

         Dim sPrimarySortField As String = msSortByField(0)

         If sPrimarySortField.Equals("PNA_Eid") Then
            'if eid is primarily sorted then default is true
            'do nothing
         Else
            'if primary sort field is not eid then, check for the special case
            'so far the sort will could happen in place
            For i As Int32 = 0 To fieldCount - 1
               'no descending sorts
               Dim sSortField As String = msSortByField(i)
               If mbSortByDescending(i) Then
                  bSortIsInPlace = False
                  Exit For
               End If

               'all three sorts must be name, last name, or company
               If Not sSortField.Equals("PNA_First") AndAlso
                        Not sSortField.Equals("PNA_Last") AndAlso
                        Not sSortField.Equals("PNA_Company") Then

                  bSortIsInPlace = False
                  Exit For
               End If
            Next

            'check is the sort have more than one consecutive sort and if so needs to be a special case 
            If bSortIsInPlace AndAlso fieldCount > 1 Then
               bSortIsInPlace = False
               Dim secondSortField As String = msSortByField(1)
               If sPrimarySortField.Equals("PNA_Last") Then
                  If secondSortField.Equals("PNA_First") Then
                     'still in place
                     bSortIsInPlace = True
                  End If
               ElseIf sPrimarySortField.Equals("PNA_First") OrElse sPrimarySortField.Equals("PNA_Company") Then
                  If secondSortField.Equals("PNA_Last") Then
                     'still in place
                     bSortIsInPlace = True
                  End If
               End If
            End If

         End If
      End If

      Return bSortIsInPlace
   End Function

   ''' <summary>
   ''' Stores a list of IDs on the server under the user and item type, clearing earlier entries
   ''' first when bClearFirst is True. Returns 0, -101 for a failed call, -102 for a denial, or -1
   ''' on an unexpected error.
   ''' </summary>
   Private Function UserTempAddEntryIDs(ByVal sUserID As String, ByVal iType As Int32, ByVal ids As List(Of String), ByVal bClearFirst As Boolean) As Int32
      Dim lReturnValue As Int32

      On Error GoTo labError

      Dim sendData As New UserTemp.AddListRequest
      sendData.aid = ApiCredentials.gApiAid
      sendData.sid = ApiCredentials.gApiSid
      sendData.tzid = TimeZoneInfo.Local.Id
      sendData.ClearFirst = bClearFirst
      sendData.UserID = sUserID
      sendData.ItemType = iType
      sendData.Ids = ids

      '----------------------------------------------------------
      'Now create and execute the UserTemp add list API call
      '----------------------------------------------------------
      Dim apiSearch As New OaApiClient.UserTemp.AddList(ApiHttpClient.gApiHttpClient)
      If apiSearch.DoAction(sendData) <> 0 Then
         'failed API call
         ErrorDescription = "Unable to store ids to UserTemp: " + apiSearch.HttpError.Message
         lReturnValue = -101
      Else

         Dim resultData As UserTemp.AddListResult = apiSearch.ResultObject

         ' Check for access permissions
         If resultData.PermissionDenied Then
            ErrorDescription = "Unable to store UserTemp ids: Permission denied"
            lReturnValue = -102
         End If
      End If


Label0:
      On Error Resume Next

      Return lReturnValue

labError:
      lReturnValue = -1
      Resume Label0
   End Function

   ''' <summary>
   ''' Sorts rows by last name unless they are already flagged that way, while forceSort sorts
   ''' regardless. The flags are set before sorting, so they describe the order even when there are
   ''' fewer than two rows.
   ''' </summary>
   Public Sub SortByLast(Optional ByVal forceSort As Boolean = False)


      If forceSort OrElse Not mbIsSortedByLastName Then
         mbIsSortedByName = False
         mbIsSortedByCompany = False
         mbIsSortedByFirstName = False
         mbIsSortedByLastName = True

         If rstContacts?.Count > 1 Then
            ' The entry ID is the final tie-breaker, so contacts with equal names still get a
            ' fixed order, because List.Sort is not stable. Names are compared with String.Compare,
            ' which accepts Nothing and compares with the current culture.
            rstContacts.Sort(Function(x, y)
                                Dim retVal As Int32 = String.Compare(x.ln, y.ln)
                                If retVal = 0 Then
                                   retVal = String.Compare(x.fn, y.fn)
                                   If retVal = 0 Then
                                      retVal = String.Compare(x.co, y.co)
                                      If retVal = 0 Then
                                         retVal = x.id.CompareTo(y.id)
                                      End If
                                   End If
                                End If
                                Return retVal
                             End Function)
         End If
      End If

   End Sub

   ''' <summary>
   ''' Same rules as SortByLast with first name as the primary key, then last name, company and
   ''' entry ID, so equal names keep a fixed order.
   ''' </summary>
   Public Sub SortByFirst(Optional ByVal forceSort As Boolean = False)


      If forceSort OrElse Not mbIsSortedByFirstName Then
         mbIsSortedByName = False
         mbIsSortedByCompany = False
         mbIsSortedByFirstName = True
         mbIsSortedByLastName = False

         If rstContacts?.Count > 1 Then
            rstContacts.Sort(Function(x, y)
                                Dim retVal As Int32 = String.Compare(x.fn, y.fn)
                                If retVal = 0 Then
                                   retVal = String.Compare(x.ln, y.ln)
                                   If retVal = 0 Then
                                      retVal = String.Compare(x.co, y.co)
                                      If retVal = 0 Then
                                         retVal = x.id.CompareTo(y.id)
                                      End If
                                   End If
                                End If
                                Return retVal
                             End Function)
         End If
      End If

   End Sub

   ''' <summary>
   ''' Sorts by company, then last name, first name and entry ID, but only when forceSort is True;
   ''' without it the call changes nothing. All four flags end False, so IsSortedByCompany does not
   ''' report this order.
   ''' </summary>
   Public Sub SortByCompanyListing(Optional ByVal forceSort As Boolean = False)


      If forceSort Then
         mbIsSortedByName = False
         mbIsSortedByCompany = False
         mbIsSortedByFirstName = False
         mbIsSortedByLastName = False

         If rstContacts?.Count > 1 Then
            rstContacts.Sort(Function(x, y)
                                Dim retVal As Int32 = String.Compare(x.co, y.co)
                                If retVal = 0 Then
                                   retVal = String.Compare(x.ln, y.ln)
                                   If retVal = 0 Then
                                      retVal = String.Compare(x.fn, y.fn)
                                      If retVal = 0 Then
                                         retVal = x.id.CompareTo(y.id)
                                      End If
                                   End If
                                End If
                                Return retVal
                             End Function)
         End If
      End If

   End Sub

   ''' <summary>
   ''' Orders rows by entry ID, ascending or descending, only when forceSort is True; all four sort
   ''' flags end False.
   ''' </summary>
   Public Sub SortByEntryID(ByVal isDescending As Boolean, Optional ByVal forceSort As Boolean = False)

      If forceSort Then
         mbIsSortedByName = False
         mbIsSortedByCompany = False
         mbIsSortedByFirstName = False
         mbIsSortedByLastName = False
         If rstContacts?.Count > 1 Then
            rstContacts.Sort(Function(x, y)
                                If isDescending Then
                                   Return y.id.CompareTo(x.id)
                                Else
                                   Return x.id.CompareTo(y.id)
                                End If
                             End Function)
         End If
      End If

   End Sub

End Class
End Namespace
