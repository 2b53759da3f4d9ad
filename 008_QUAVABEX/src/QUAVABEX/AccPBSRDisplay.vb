' Keeps three contact search results and paints one of them into a panel, either as a scrolling
' list with columns the user picks or as a page of contact cards in two side-by-side sections.
' Callers name a result by logical position (Current, Previous, Third), which mSRIndex maps to a
' physical slot. Swapping or rotating results only permutes that map, while the scroll state
' (active entry and first visible entry) stays with its slot. CalculateDimensions must run on the
' sized panel before any drawing, scrolling or hit-testing, because row counts, page sizes and
' cell heights come from it. GetColumns loads the column, separator and view preferences from the
' settings API, and SaveColumns writes back only what changed. Each search method rotates results
' with AdjustSRs, fills one slot through AccPBSearchResult, resets that slot's scroll state and
' redraws through DrawDisplay, which also updates the parent form's tabs, description, scrollbar
' and dashboard.
#Region "Imports"
Imports QUAVABEX.Api.ModelsEx
#End Region

Namespace QUAVABEX
''' <summary>
''' The DbmainFrm constructor links the parent form and creates the three result slots. The
''' parameterless constructor does neither, so members that touch mParentForm or mSearchResult end
''' in their On Error handlers and return defaults.
''' </summary>
Public Class AccPBSRDisplay
    ' search result index constants (dont change values, they are sometimes interpreted as increments of 1)
    Public Enum SearchResultIndex_Enum
        ''' <summary>
        ''' None (-1) fails every "SRIndex &gt;= 0" or "Index &gt;= 0" test below. Getters then
        ''' return their defaults (-1, 0, False or "") and setters and actions do nothing.
        ''' </summary>
        None = -1
        ''' <summary>
        ''' Current (0), Previous (1) and Third (2) are used directly as subscripts of mSRIndex, so
        ''' mSRIndex(Current) is the physical slot shown on screen.
        ''' </summary>
        Current = 0
        Previous = 1
        Third = 2
    End Enum
    ''' <summary>
    ''' Upper bound for every three-slot array (0..2) and for the range test applied to each SRIndex
    ''' or Index argument.
    ''' </summary>
    Const SearchResultIndex_Max As Int32 = 2

    ''' <summary>
    ''' Holds the text of the most recent failure. Search methods and MergeAll copy the result's own
    ''' ErrorDescription here, SaveColumns sets or appends to it, and the search methods show it in
    ''' a message box when bDoMsg is True.
    ''' </summary>
    Public ErrorDescription As String

    ' local variables
    Private mParentForm As DbmainFrm
    ''' <summary>
    ''' Physical result slots. Their objects are created once in myNew and never move between
    ''' positions; only the map in mSRIndex changes.
    ''' </summary>
    Private mSearchResult(SearchResultIndex_Max) As AccPBSearchResult
    ''' <summary>
    ''' Maps logical position to physical slot. myNew starts it as 0,1,2, and ActivateSR2, RotateSR
    ''' and AdjustSRs only swap or rotate its entries, so it always holds each slot number exactly
    ''' once.
    ''' </summary>
    Private mSRIndex(SearchResultIndex_Max) As Int32
    ''' <summary>
    ''' Panel that all drawing, string measuring and focus checks use. No member here assigns it, so
    ''' it has to be set before CalculateDimensions or any draw.
    ''' </summary>
    Public mPictureBox As System.Windows.Forms.Panel
    ' graphics classes
    Private mGDIPictureBox As AccGDIPictureBox
    Private ReadOnly Property GDIPictureBox As AccGDIPictureBox
        Get
            ' Created on first access, so every drawing and measuring call in the class goes
            ' through one shared AccGDIPictureBox.
            If mGDIPictureBox Is Nothing Then mGDIPictureBox = New AccGDIPictureBox
            Return mGDIPictureBox
        End Get
    End Property
    '  current search result
    Public ReadOnly Property CurrentSearchResult As AccPBSearchResult
        Get
            On Error Resume Next
            ' On Error Resume Next leaves the result Nothing if the slots were never created.
            CurrentSearchResult = mSearchResult(mSRIndex(0))
        End Get
    End Property
    Public Property CurrentPage As Int32
        Get
            On Error Resume Next
            CurrentPage = 1
            ' List mode has no pages, so it keeps the default of 1.
            If Not mbIsDisplayList Then
                Dim j As Int32 = mSRIndex(0)
                ' The >= test skips the division while on the first page. With mlSRPageSize 12 and
                ' a first visible entry of 24, the result is 24\12+1 = 3. A zero page size fails
                ' the division, and Resume Next leaves 1.
                If mlSRFirstVisibleEntry(j) >= mlSRPageSize Then
                    CurrentPage = (mlSRFirstVisibleEntry(j) \ mlSRPageSize) + 1
                End If
            End If
        End Get
        Set(ByVal value As Int32)

        End Set
    End Property
    ''' <summary>
    ''' Pixels left free below the last list row or card row when CalculateDimensions fits rows into
    ''' the panel height.
    ''' </summary>
    Private Const BORDER_MINBOTTOM As Int32 = 4
    ' limit properties
    Public Property LimitSize As Int32
    ''' <summary>
    ''' The SearchOn... values are copied into the slot only by the matching _Campaign,
    ''' _CampaignGroup, _Website and _ImportFolder search variants. The plain folder searches use
    ''' FolderScopeID and FolderScopeName instead.
    ''' </summary>
    Public Property SearchOnCampaignID As String
    Public Property SearchOnCampaignName As String
    Public Property SearchOnCampaignActivity As String
    Public Property SearchOnCampaignGroupID As String
    Public Property SearchOnCampaignGroupName As String
    Public Property SearchOnCampaignGroupActivity As String
    Public Property SearchOnWebsiteID As String
    Public Property SearchOnWebsiteName As String
    Public Property SearchOnWebsiteActivity As String
    Public Property SearchOnImportFolderID As String
    Public Property SearchOnImportFolderName As String
    ''' <summary>
    ''' Folder scope given to folder searches and to ClearSearchResult, and tested by
    ''' ScopeIDIsSearchable and ScopeIDIsAllContacts.
    ''' </summary>
    Public Property FolderScopeID As String
    Public Property FolderScopeName As String
    ' display functions
    Private mbIsDisplayList As Boolean             ' true: display as list, false: display as page
    ''' <summary>
    ''' Snapshot taken after GetColumns reads SRView. SaveColumns writes SRView only when the live
    ''' value differs, then refreshes the snapshot.
    ''' </summary>
    Private mbIsDisplayListOriginalValue As Boolean 'used to determine if it has changed
    ''' <summary>
    ''' Settings topic under which the "SRView" item (list or page view) is read in GetColumns and
    ''' written in SaveColumns.
    ''' </summary>
    Private Const accPBUserTopic_Display As String = "uDisplay"
    ''' <summary>
    ''' Bounds on the list column count. SaveColumns checks against these constants; GetColumns
    ''' applies the same limits as the literals 2 and 10.
    ''' </summary>
    Private Const COLUMNS_MIN As Int32 = 2
    Private Const COLUMNS_MAX As Int32 = 10
    ''' <summary>
    ''' True only while one of the search methods is running between its range check and its end.
    ''' </summary>
    Public ReadOnly Property IsSearching As Boolean 'used to keep recursive calls to Search from firing (because search can get resultIndex() which refreshes screen which calls search again)
        Get
            IsSearching = mbIsSearching
        End Get
    End Property
    ''' <summary>
    ''' Set True at the start and False at the end of each search method, inside the Index range
    ''' check.
    ''' </summary>
    Private mbIsSearching As Boolean
    ''' <summary>
    ''' List column field IDs, 1-based (element 0 unused), sized for COLUMNS_MAX. Only the first
    ''' mListColumnCount are shown, but EditColumns passes all ten to the editor.
    ''' </summary>
    Private mListColumnDataID(COLUMNS_MAX) As String
    ''' <summary>
    ''' Number of list columns in use. It is 2 after SetColumnDefaults and 2..10 when loaded from
    ''' settings or set by the editor.
    ''' </summary>
    Private mListColumnCount As Int32
    ''' <summary>
    ''' Cap on folder color codes read per row. GetColumns sets it to 2, which matches the two
    ''' marker halves drawn in list mode.
    ''' </summary>
    Private mColorCountMax As Int32
    ''' <summary>
    ''' Set by EditColumns when the list column count or any ID changes. Cleared by SaveColumns
    ''' after its save attempt and by SetColumnDefaults.
    ''' </summary>
    Private mbListColumnsChanged As Boolean
    ''' <summary>
    ''' Page-mode field IDs, 1-based. DrawDisplayPage reads the resulting column data by fixed
    ''' position, so the order set in SetColumnDefaults is part of the card layout.
    ''' </summary>
    Private mPageColumnDataID() As String
    Private mPageColumnCount As Int32
    ''' <summary>
    ''' Left edge of each list column in thousandths of the panel width. Element 0 is 0 and element
    ''' i is where column i+1 begins; for example 250 on an 800 px panel becomes 200 px.
    ''' </summary>
    Private mlSeparatorInPercent(COLUMNS_MAX) As Int32
    ''' <summary>
    ''' Set when a separator value changes through SeparatorInPercent or when EditColumns changes
    ''' the column count. SaveColumns clears it after writing.
    ''' </summary>
    Private mbSeparatorChanged As Boolean
    ''' <summary>
    ''' Pixel x of each separator line as last drawn (column border minus 1). SeparatorByXPos,
    ''' ColumnByXPos and SeparatorInPixels read it, so hit-testing reflects the most recent list
    ''' draw.
    ''' </summary>
    Private mlSeparatorInPixels(COLUMNS_MAX) As Int32
    ' display layout functions
    Private Const SRP_TOPMARGIN As Int32 = 10
    ''' <summary>
    ''' SRPicHeight adds SRP_TOPMARGIN and SRP_BOTTOMMARGIN, CalculateDimensions subtracts them, and
    ''' MoveToPoint measures from SRP_TOPMARGIN.
    ''' </summary>
    Private Const SRP_BOTTOMMARGIN As Int32 = 18
    ''' <summary>
    ''' Width of the side margins of the page layout. MoveToPoint also treats the 13 px beside each
    ''' margin near the bottom as the page arrows.
    ''' </summary>
    Private Const SRP_LEFTMARGIN As Int32 = 14
    ''' <summary>
    ''' Gap in pixels between the left and right card sections.
    ''' </summary>
    Private Const SRP_CENTERWIDTH As Int32 = 6
    '  display updown
    Private mlSRActiveEntry(SearchResultIndex_Max) As Int32
    ''' <summary>
    ''' First visible entry per physical slot. After a page-mode draw it is always a multiple of
    ''' mlSRPageSize.
    ''' </summary>
    Private mlSRFirstVisibleEntry(SearchResultIndex_Max) As Int32
    ' variables that control which search result is displayed in the current tab
    Private mlSR1Tab As Int32
    ''' <summary>
    ''' List row height: measured font height plus 2 px spacing, set by CalculateDimensions.
    ''' </summary>
    Private mlSRStringHeight As Int32
    ''' <summary>
    ''' Number of list rows that fit below the heading. It is the window size for list scrolling and
    ''' the scrollbar LargeChange.
    ''' </summary>
    Private mlSRSize As Int32
    ''' <summary>
    ''' List heading height: row height plus 3.
    ''' </summary>
    Private mlSRHeadingHeight As Int32
    '  page specific variables
    Private mlSRPageStringHeight As Int32
    ''' <summary>
    ''' Side of the page-mode checkbox, equal to the font height.
    ''' </summary>
    Private miSRPageCheckBoxWidth As Int32
    ''' <summary>
    ''' Entries per page counted across both sections, so it is always even.
    ''' </summary>
    Private mlSRPageSize As Int32
    ''' <summary>
    ''' Height of the page label strip above the first card row.
    ''' </summary>
    Private mlSRPageHeadingHeight As Int32
    ''' <summary>
    ''' Card height after CalculateDimensions spreads the leftover panel height evenly over the
    ''' rows.
    ''' </summary>
    Private mlSRPageCellHeight As Int32
    '  list specific variables
    Private mlCheckBoxX1 As Int32
    Private mlCheckBoxX2 As Int32
    '  page selection
    Private Const mcPageSelection_Mid As Int32 = 6
    ''' <summary>
    ''' Last selector index. Slot 12 only supplies the right edge of slot 11, so at most 12 page
    ''' boxes are drawn.
    ''' </summary>
    Private Const mcPageSelection_Max As Int32 = 12
    ''' <summary>
    ''' Top and bottom of the page selector strip, set on each page draw and used by MoveToPoint.
    ''' </summary>
    Private mlPageSelection_Y1 As Int32
    Private mlPageSelection_Y2 As Int32
    ''' <summary>
    ''' Page number shown in each selector slot; 0 marks an empty slot that is not drawn and cannot
    ''' be clicked.
    ''' </summary>
    Private mlPageSelection_PageNum(mcPageSelection_Max) As Int32
    ''' <summary>
    ''' Left x of each selector slot; slot i spans X(i) to X(i+1).
    ''' </summary>
    Private mlPageSelection_X(mcPageSelection_Max) As Int32


    ' arrays to hold list items
    Private mSRColumnsList As DorvaZa.ListItems.ListItemsEx
    ''' <summary>
    ''' Saved separator values (as strings) from the settings API, checked by GetColumns against the
    ''' column count.
    ''' </summary>
    Private mSRSeparatorsList As DorvaZa.ListItems.ListItemsEx

    Public Sub New()
        ' Only clears ErrorDescription. No parent form is linked and no result slots are created,
        ' unlike New(uParentForm).
        ErrorDescription = ""
    End Sub

    Public Property ActiveEntryIndex(Optional ByVal SRIndex As SearchResultIndex_Enum = SearchResultIndex_Enum.Current) As Int32
        Get
            ' Reads the active entry of the slot mapped to this logical position; an out-of-range
            ' position returns -1.
            If SRIndex >= 0 AndAlso SRIndex <= SearchResultIndex_Max Then
                ActiveEntryIndex = mlSRActiveEntry(mSRIndex(SRIndex))
            Else
                ActiveEntryIndex = -1
            End If
        End Get
        Set(ByVal value As Int32)
            If SRIndex >= 0 AndAlso SRIndex <= SearchResultIndex_Max Then
                Dim j As Int32 = mSRIndex(SRIndex)
                ' Values outside 0..ContactCount-1 are ignored. Nothing is redrawn, so the caller
                ' draws if the change must be seen.
                If value >= 0 AndAlso value < mSearchResult(j).ContactCount Then
                    mlSRActiveEntry(j) = value
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' Returns "" unless the logical position is valid and its active entry lies inside the result.
    ''' The ID comes from the result's default indexer.
    ''' </summary>
    Public ReadOnly Property ActiveEntryID(Optional ByVal SRIndex As SearchResultIndex_Enum = SearchResultIndex_Enum.Current) As String
        Get
            ActiveEntryID = ""
            If SRIndex >= 0 AndAlso SRIndex <= SearchResultIndex_Max Then
                Dim j As Int32 = mSRIndex(SRIndex)
                Dim i As Int32 = mlSRActiveEntry(j)
                If i >= 0 AndAlso i < mSearchResult(j).ContactCount Then
                    ActiveEntryID = mSearchResult(j)(i)
                End If
            End If
        End Get
    End Property
    Public Property SeparatorInPercent(ByVal lColumnNum As Int32) As Int32
        Get
            ' Only separators 1..count-1 can be read or set; separator 0 is fixed at 0 and
            ' anything else reads as 0.
            If lColumnNum > 0 AndAlso lColumnNum < mListColumnCount Then
                SeparatorInPercent = mlSeparatorInPercent(lColumnNum)
            Else
                SeparatorInPercent = 0
            End If
        End Get
        Set(ByVal Value As Int32)
            ' The change flag is raised only when the value really differs, so rewriting the same
            ' value does not trigger a save in SaveColumns.
            If lColumnNum > 0 AndAlso lColumnNum < mListColumnCount AndAlso mlSeparatorInPercent(lColumnNum) <> Value Then
                mlSeparatorInPercent(lColumnNum) = Value
                mbSeparatorChanged = True
            End If
        End Set
    End Property
    Public ReadOnly Property SeparatorInPixels(ByVal lColumnNum As Int32) As Int32
        Get
            ' Pixel position from the last list draw; 0 for out-of-range numbers and before any
            ' draw.
            If lColumnNum > 0 AndAlso lColumnNum < mListColumnCount Then
                SeparatorInPixels = mlSeparatorInPixels(lColumnNum)
            Else
                SeparatorInPixels = 0
            End If
        End Get
    End Property
    Public ReadOnly Property ColumnCount As Int32
        Get
            ColumnCount = mListColumnCount
        End Get
    End Property
    Public ReadOnly Property ColumnDataID(ByVal lColumnNum As Int32) As String
        Get
            ' Columns are numbered 1..mListColumnCount here, one more than the separators, which
            ' stop at count-1.
            If lColumnNum > 0 AndAlso lColumnNum <= mListColumnCount Then
                ColumnDataID = mListColumnDataID(lColumnNum)
            Else
                ColumnDataID = ""
            End If
        End Get
    End Property
    Public ReadOnly Property ContactCount(Optional ByVal SRIndex As SearchResultIndex_Enum = SearchResultIndex_Enum.Current) As Int32
        Get
            ' If the slot is missing or the call fails, Resume Next leaves the default 0.
            On Error Resume Next
            If SRIndex >= 0 AndAlso SRIndex <= SearchResultIndex_Max Then
                ContactCount = mSearchResult(mSRIndex(SRIndex)).ContactCount
            End If
        End Get
    End Property
    Public ReadOnly Property CheckedCount(Optional ByVal SRIndex As SearchResultIndex_Enum = SearchResultIndex_Enum.Current) As Int32
        Get
            On Error Resume Next
            If SRIndex >= 0 AndAlso SRIndex <= SearchResultIndex_Max Then
                ' Same lookup as ContactCount but for checked entries; 0 on any failure.
                CheckedCount = mSearchResult(mSRIndex(SRIndex)).CheckedCount
            End If
        End Get
    End Property
    Public ReadOnly Property SRScopeID(Optional ByVal SRIndex As SearchResultIndex_Enum = SearchResultIndex_Enum.Current) As String
        Get
            On Error Resume Next
            SRScopeID = ""
            If SRIndex >= 0 AndAlso SRIndex <= SearchResultIndex_Max Then
                ' Scope stored in the result itself, which can differ from the class-level
                ' FolderScopeID set for the next search.
                SRScopeID = mSearchResult(mSRIndex(SRIndex)).FolderScopeID
            End If
        End Get
    End Property
    Public ReadOnly Property SRScopeName(Optional ByVal SRIndex As SearchResultIndex_Enum = SearchResultIndex_Enum.Current) As String
        Get
            On Error Resume Next
            SRScopeName = ""
            If SRIndex >= 0 AndAlso SRIndex <= SearchResultIndex_Max Then
                SRScopeName = mSearchResult(mSRIndex(SRIndex)).FolderScopeName
            End If
        End Get
    End Property
    ''' <summary>
    ''' Physical slots 0..2 are addressed directly because every result must be updated whatever the
    ''' mapping. Resume Next lets later slots still be updated if one call fails.
    ''' </summary>
    Public Sub UpdateNameAll(ByVal sEntryID As String, ByVal sFirst As String, ByVal sLast As String, ByVal sCompany As String)
        On Error Resume Next
        mSearchResult(0).UpdateName(sEntryID, sFirst, sLast, sCompany)
        mSearchResult(1).UpdateName(sEntryID, sFirst, sLast, sCompany)
        mSearchResult(2).UpdateName(sEntryID, sFirst, sLast, sCompany)
    End Sub
    ''' <summary>
    ''' The cache-clearing helpers below all reach the three physical slots the same way, for the
    ''' same reason as UpdateNameAll.
    ''' </summary>
    Public Sub ClearColorDataCacheAll()
        On Error Resume Next
        mSearchResult(0).ClearColorDataCache()
        mSearchResult(1).ClearColorDataCache()
        mSearchResult(2).ClearColorDataCache()
    End Sub
    Public Sub ClearEntryColorDataCacheAll(ByVal sEntryID As String)
        On Error Resume Next
        mSearchResult(0).ClearEntryColorDataCache(sEntryID)
        mSearchResult(1).ClearEntryColorDataCache(sEntryID)
        mSearchResult(2).ClearEntryColorDataCache(sEntryID)
    End Sub
    Public Sub ClearEntryColumnDataCacheAll(ByVal sEntryID As String)
        On Error Resume Next
        mSearchResult(0).ClearEntryColumnDataCache(sEntryID)
        mSearchResult(1).ClearEntryColumnDataCache(sEntryID)
        mSearchResult(2).ClearEntryColumnDataCache(sEntryID)
    End Sub
    Public Sub ClearColumnDataCacheAll()
        On Error Resume Next
        mSearchResult(0).ClearColumnDataCache()
        mSearchResult(1).ClearColumnDataCache()
        mSearchResult(2).ClearColumnDataCache()
    End Sub

    Friend Sub LimitSizeOn()
        ' Cap copied into each result by the search methods; LimitSizeOff restores 0.
        LimitSize = 5000
    End Sub
    Public Sub LimitSizeOff()
        LimitSize = 0
    End Sub
    ''' <summary>
    ''' Page count of the current result in page mode. For example, 30 contacts at 12 per page give
    ''' (30-1)\12+1 = 3, and 24 contacts give 2. List mode and results of at most one page give 1.
    ''' </summary>
    Public Function TotalPages() As Int32
        Dim lSRIndex As Int32
        Dim lSRCount As Int32
        On Error Resume Next
        TotalPages = 1
        If Not mbIsDisplayList Then
            lSRIndex = mSRIndex(0)
            lSRCount = mSearchResult(lSRIndex).ContactCount
            If lSRCount > mlSRPageSize Then
                TotalPages = (lSRCount - 1) \ mlSRPageSize + 1
            End If
        End If
    End Function
    ''' <summary>
    ''' Changes only the class-level scope used by later folder searches. Result slots keep the
    ''' scope stored in them until the next search or ClearSearchResult.
    ''' </summary>
    Public Sub SetScopeToAllContacts()
        'set the folderscopeID and NAME if not already set
        On Error Resume Next


        Me.FolderScopeName = "All Contacts"
        Me.FolderScopeID = AccFolderUniqueID.AllContactsRootUniqueID()

    End Sub
    Public Sub ActiveName(ByRef sEntryID As String, ByRef sFirst As String, ByRef sLast As String, ByRef sCompany As String, Optional ByVal SRIndex As SearchResultIndex_Enum = SearchResultIndex_Enum.Current)
        Dim j As Int32
        Dim i As Int32
        On Error GoTo NameError
        ' Outputs are cleared first, so the early Exit Sub paths also return empty strings.
        sEntryID = "" : sFirst = "" : sLast = "" : sCompany = ""
        If SRIndex < 0 OrElse SRIndex > SearchResultIndex_Max Then Exit Sub
        j = mSRIndex(SRIndex)
        i = mlSRActiveEntry(j)
        If i < 0 OrElse i >= mSearchResult(j).ContactCount Then Exit Sub
        ' Reads from the slot mapped to SRIndex, using that slot's own active entry.
        mSearchResult(j).GetName(i, sEntryID, sFirst, sLast, sCompany)
        Exit Sub
NameError:
        ' Any failure in the lookup leaves all four outputs empty.
        sEntryID = "" : sFirst = "" : sLast = "" : sCompany = ""
    End Sub
    Public Sub GetName(ByVal lEntryIndex As Int32, ByRef sEntryID As String, ByRef sFirst As String, ByRef sLast As String, ByRef sCompany As String, Optional ByVal SRIndex As SearchResultIndex_Enum = SearchResultIndex_Enum.Current)
        On Error GoTo NameError
        sEntryID = "" : sFirst = "" : sLast = "" : sCompany = ""
        If SRIndex < 0 OrElse SRIndex > SearchResultIndex_Max Then Exit Sub
        ' lEntryIndex is passed on unchecked; the range is left to the result's GetName, and any
        ' error clears the outputs.
        mSearchResult(mSRIndex(SRIndex)).GetName(lEntryIndex, sEntryID, sFirst, sLast, sCompany)
        Exit Sub
NameError:
        sEntryID = "" : sFirst = "" : sLast = "" : sCompany = ""
    End Sub
    ''' <summary>
    ''' SRP_TOPMARGIN (10) plus SRP_BOTTOMMARGIN (18) are the same margins CalculateDimensions
    ''' subtracts. List example: 25 rows of 15 px plus 1 plus an 18 px heading gives 394.
    ''' </summary>
    Public Function SRPicHeight() As Int32
        On Error Resume Next
        If Not mbIsDisplayList Then
            ' Page example with 12 entries per page, 58 px cells and a 14 px label strip:
            ' 10+18+14+6*58+1 = 391. Only half the page size counts because the two sections sit
            ' side by side.
            SRPicHeight = SRP_TOPMARGIN + SRP_BOTTOMMARGIN + mlSRPageHeadingHeight + (mlSRPageSize \ 2) * mlSRPageCellHeight + 1
        Else
            ' List height is rows times row height plus 1 plus the heading, without the page
            ' margins.
            SRPicHeight = mlSRSize * mlSRStringHeight + 1 + mlSRHeadingHeight
        End If
    End Function
    ''' <summary>
    ''' Reads the saved list columns, separators and view mode, falls back to defaults for anything
    ''' invalid, then pushes the resulting column set into all three result slots.
    ''' </summary>
    Public Sub GetColumns()
        ' get the user's preference for page columns and separators
        Dim lError As Int32
        Dim lColumnCount As Int32
        Dim sColumnList() As String = Nothing
        Dim lColumnFieldCount As Int32
        Dim bFound As Boolean
        Dim i As Int32, j As Int32

        On Error GoTo GetColumnsError
        ' GetListItems returns 0 on success and -101 if the batch request failed; on failure both
        ' checks below are skipped and defaults are used.
        lError = GetListItems()
        bFound = False
        If lError = 0 Then
            lColumnCount = mSRColumnsList.Selection.Count
            ' A saved column count outside 2..10 (including 0 when nothing was saved) leaves
            ' bFound False, which leads to the defaults.
            If lColumnCount >= 2 AndAlso lColumnCount <= 10 Then
                mListColumnCount = lColumnCount
                For i = 1 To lColumnCount
                    mListColumnDataID(i) = mSRColumnsList.Selection(i - 1)
                Next i

                ' check that each column ID is a valid field choice  
                With New AccPBSearchResult
                    ' A throwaway result object lists every valid field ID for the current edit
                    ' fields and categories into sColumnList.
                    .LoadValidColumnFields(sColumnList, lColumnFieldCount, False, Me.mParentForm.mContactEditFields, Me.mParentForm.CategoryCacheNet, True)
                End With

                For i = 1 To lColumnCount
                    bFound = False
                    ' IDs starting with PCA_One or PCA_All are accepted without the lookup.
                    If mListColumnDataID(i).StartsWith("PCA_One") Then
                        bFound = True
                    ElseIf mListColumnDataID(i).StartsWith("PCA_All") Then
                        bFound = True
                    Else
                        For j = 0 To lColumnFieldCount - 1
                            If sColumnList(j) = mListColumnDataID(i) Then
                                bFound = True
                                Exit For
                            End If
                        Next j
                    End If
                    ' The first unknown ID stops the loop with bFound False, so one invalid ID
                    ' discards the whole saved set in favour of the defaults.
                    If Not bFound Then Exit For
                Next i
            End If
        End If
        ' SetColumnDefaults also resets mListColumnCount to 2 and equalizes the separators, so the
        ' separator check below then expects exactly one saved separator.
        If Not bFound Then Call SetColumnDefaults()
        ' Two color codes per row are used; DrawDisplayList2 splits its folder marker into two
        ' halves to match.
        mColorCountMax = 2

        bFound = False
        If lError = 0 Then
            lColumnCount = Me.mSRSeparatorsList.Selection.Count
            ' N columns need N-1 separators; for example 4 columns must come with 3 saved values
            ' or the separators are equalized.
            If lColumnCount = mListColumnCount - 1 Then
                bFound = True
                mlSeparatorInPercent(0) = 0
                For i = 1 To mListColumnCount - 1
                    ' CInt on a non-numeric saved value raises an error, which jumps to
                    ' GetColumnsError and skips the view-mode read and SetSearchResultColumns.
                    mlSeparatorInPercent(i) = CInt(mSRSeparatorsList.Selection(i - 1))
                Next

                For i = 1 To mListColumnCount - 1
                    ' Each separator must sit at least 20 thousandths (2% of the width) right of
                    ' the one before it, starting from the fixed 0. With 3 columns, saved values
                    ' 300 and 310 fail and are replaced.
                    If (mlSeparatorInPercent(i) - mlSeparatorInPercent(i - 1)) < 20 Then bFound = False
                Next i
                ' The last separator may be at most 980, which leaves at least 2% of the width for
                ' the last column.
                If mlSeparatorInPercent(mListColumnCount - 1) > 980 Then bFound = False
            End If
        End If
        If Not bFound Then Call EqualizeSeparators()


        ' Reads the "SRView" item under the display topic to learn whether the user last chose
        ' list or page view.
        Dim Request As DorvaZa.HeaderSetting.GetItemRequest = New DorvaZa.HeaderSetting.GetItemRequest
        Request.aid = ApiCredentials.gApiAid
        Request.sid = ApiCredentials.gApiSid
        Request.tzid = TimeZoneInfo.Local.Id
        Request.UserID = ApiCredentials.gApiUid
        Request.Topic = accPBUserTopic_Display
        Request.ItemKey = "SRView"

        Dim Session As OaApiClient.HeaderSetting.GetItem = New OaApiClient.HeaderSetting.GetItem(ApiHttpClient.gApiHttpClient)
        ' On a failed call, denied permission or a missing item, mbIsDisplayList keeps its current
        ' value, which is True after myNew.
        If Session.DoAction(Request) = 0 Then
            Dim values As DorvaZa.HeaderSetting.GetItemResult = Session.ResultObject

            If Not values.PermissionDenied Then
                If Not values.HeaderSetting Is Nothing Then
                    If String.IsNullOrWhiteSpace(values.HeaderSetting.ItemValue) Then
                        mbIsDisplayList = True
                    Else
                        ' A blank item means list. Val("0") is 0, which also means list, and any
                        ' other number means page; this matches SaveColumns writing "0" for list
                        ' and "1" for page. Val of non-numeric text gives 0, which means list.
                        mbIsDisplayList = (Val(values.HeaderSetting.ItemValue) = 0)
                    End If
                End If
            End If
        End If
        ' Baseline for SaveColumns, so a view mode that was just loaded is not written back.
        mbIsDisplayListOriginalValue = mbIsDisplayList

        ' Applies either the list or the page column set to all slots, depending on the mode just
        ' read.
        Call SetSearchResultColumns()
GetColumnsExit:
        ' Normal exit; Resume Next here only covers the Exit Sub.
        On Error Resume Next
        Exit Sub
GetColumnsError:
        ' Any error jumps here and ends the method, skipping whatever steps had not yet run.
        Resume GetColumnsExit
    End Sub
    ''' <summary>
    ''' Spaces the separators evenly in thousandths. With 3 columns the step is 1000\3 = 333, giving
    ''' 0, 333 and 666, and the last column takes the 334 left over. The change flag is not set
    ''' here; callers set it when the result must be saved.
    ''' </summary>
    Private Sub EqualizeSeparators()
        ' make all the separators an equal distance apart
        Dim i As Int32
        Dim lIncrement As Int32
        On Error Resume Next
        mlSeparatorInPercent(0) = 0
        ' A zero column count makes this division fail, and Resume Next then leaves the separators
        ' as they were.
        lIncrement = 1000 \ mListColumnCount
        For i = 1 To mListColumnCount - 1
            mlSeparatorInPercent(i) = mlSeparatorInPercent(i - 1) + lIncrement
        Next i
    End Sub
    ''' <summary>
    ''' Every physical slot gets the same columns whatever the mapping, so swapping results never
    ''' needs a column update.
    ''' </summary>
    Private Sub SetSearchResultColumns()
        ' set all search result columns to the current selection
        ' if the columns have not changed this call will just verify that they are correct
        Dim j As Int32
        Dim sr As AccPBSearchResult
        Dim i As Int32
        If mbIsDisplayList Then
            For j = 0 To SearchResultIndex_Max
                sr = mSearchResult(j)
                ' Columns are cleared and re-added in order, so column data position i (after the
                ' entry ID at 0) matches list column i or page field i.
                sr.ClearColumns()
                For i = 1 To mListColumnCount
                    sr.AddColumn(mListColumnDataID(i))
                Next i
                ' Each result is told how many color codes to keep per entry.
                sr.SetColorCountMax(mColorCountMax)
                sr = Nothing
            Next j
        Else
            For j = 0 To SearchResultIndex_Max
                sr = mSearchResult(j)
                sr.ClearColumns()
                ' Page mode uses the fixed 18-field set instead of the user's list columns;
                ' DrawDisplayPage depends on that set's order.
                For i = 1 To mPageColumnCount
                    sr.AddColumn(mPageColumnDataID(i))
                Next i
                sr.SetColorCountMax(mColorCountMax)
                sr = Nothing
            Next j
        End If
    End Sub
    ''' <summary>
    ''' Writes the list columns, the separators and the view mode, each only if changed. Returns 0
    ''' on success, -101 when an API call fails, -102 when saving SRView is denied, and -545 for any
    ''' other error.
    ''' </summary>
    Public Function SaveColumns() As Int32
        ' save the columns and separators to the user settings
        Dim lError As Int32
        Dim lErrorNumber As Int32
        Dim sErrorDescription As String = ""
        Dim lColumnCount As Int32
        Dim i As Int32

        On Error GoTo SaveError
        ' lError starts at 0, so the column save always runs when flagged. Each later block runs
        ' only if no earlier save failed.
        If lError = 0 Then
            If mbListColumnsChanged Then
                Dim sCols As New List(Of String)
                lColumnCount = mListColumnCount
                ' A count outside 2..10 leaves sCols empty, and an empty selection is sent.
                If lColumnCount >= COLUMNS_MIN AndAlso lColumnCount <= COLUMNS_MAX Then
                    For i = 1 To lColumnCount
                        sCols.Add(mListColumnDataID(i))
                    Next i
                End If

                Dim Request As DorvaZa.ListItems.SaveListRequest = New DorvaZa.ListItems.SaveListRequest()
                Request.aid = ApiCredentials.gApiAid
                Request.sid = ApiCredentials.gApiSid
                Request.tzid = TimeZoneInfo.Local.Id

                Request.Key = New DorvaZa.ListItems.ListKey With {
                    .UserID = ApiCredentials.gApiUid,
                    .ListType = DorvaZa.ListItems.ListKey.ListType_Enum.SRColumns
                }

                Request.Selection = sCols
                Dim Session As OaApiClient.ListItems.SaveList = New OaApiClient.ListItems.SaveList(ApiHttpClient.gApiHttpClient)
                ' A non-zero DoAction result means the HTTP call failed; its message is added to
                ' ErrorDescription.
                If Session.DoAction(Request) <> 0 Then
                    lError = -101
                    ErrorDescription = "Unable to save the SRColumns list." & Environment.NewLine & Environment.NewLine & Session.HttpError.Message
                End If
                ' The flag is cleared after the attempt, whether or not the save succeeded.
                mbListColumnsChanged = False
            End If
        End If
        If lError = 0 Then
            If mbSeparatorChanged Then
                Dim sSeps As New List(Of String)
                lColumnCount = mListColumnCount - 1
                ' One to nine separators correspond to the 2..10 column range.
                If lColumnCount >= 1 AndAlso lColumnCount <= 9 Then
                    For i = 1 To lColumnCount
                        sSeps.Add(Me.mlSeparatorInPercent(i).ToString)
                    Next i
                End If

                Dim Request As DorvaZa.ListItems.SaveListRequest = New DorvaZa.ListItems.SaveListRequest()
                Request.aid = ApiCredentials.gApiAid
                Request.sid = ApiCredentials.gApiSid
                Request.tzid = TimeZoneInfo.Local.Id

                Request.Key = New DorvaZa.ListItems.ListKey With {
                    .UserID = ApiCredentials.gApiUid,
                    .ListType = DorvaZa.ListItems.ListKey.ListType_Enum.SRSeparators
                }

                ' Separators are saved as thousandths converted to strings, the same form
                ' GetColumns reads back with CInt.
                Request.Selection = sSeps
                Dim Session As OaApiClient.ListItems.SaveList = New OaApiClient.ListItems.SaveList(ApiHttpClient.gApiHttpClient)
                If Session.DoAction(Request) <> 0 Then
                    lError = -101
                    ErrorDescription = "Unable to save the SRSeparators list." & Environment.NewLine & Environment.NewLine & Session.HttpError.Message
                End If

                mbSeparatorChanged = False
            End If
        End If
        If lError = 0 Then
            ' SRView is written only when the mode differs from the value loaded or last saved.
            If mbIsDisplayList <> mbIsDisplayListOriginalValue Then

                Dim headerSettingItem As DorvaZa.HeaderSetting.HeaderSettingItem = New DorvaZa.HeaderSetting.HeaderSettingItem() With {
                    .UserID = ApiCredentials.gApiUid,
                    .Topic = accPBUserTopic_Display,
                    .ItemKey = "SRView",
                    .ItemValue = IIf(mbIsDisplayList, "0", "1").ToString
                }

                Dim request As DorvaZa.HeaderSetting.SaveRequest = New DorvaZa.HeaderSetting.SaveRequest()
                request.aid = ApiCredentials.gApiAid
                request.sid = ApiCredentials.gApiSid
                request.tzid = TimeZoneInfo.Local.Id
                request.HeaderSetting = headerSettingItem

                Dim session As OaApiClient.HeaderSetting.Save = New OaApiClient.HeaderSetting.Save(ApiHttpClient.gApiHttpClient)
                If session.DoAction(request) <> 0 Then
                    ErrorDescription = "Unable to save SRView: " & session.HttpError.Message
                    lError = -101
                Else
                    Dim values As DorvaZa.HeaderSetting.SaveResult = session.ResultObject
                    ' The call can succeed and still be refused; that case returns -102 rather
                    ' than -101.
                    If values.PermissionDenied Then
                        ErrorDescription = "Unable to save SRView: Permission denied"
                        lError = -102
                    End If
                End If
                ' The baseline follows the live value even after a failed save, so the same change
                ' is not sent again on the next call.
                mbIsDisplayListOriginalValue = mbIsDisplayList

            End If
        End If

SaveClose:
        On Error Resume Next
        SaveColumns = lError
        Exit Function
SaveError:
        ' Unexpected errors are appended to ErrorDescription with the hex error number, and the
        ' method returns -545 through SaveClose.
        lErrorNumber = Err.Number
        sErrorDescription = Err.Description
        ErrorDescription = ErrorDescription & Me.ToString & ": Unable to read the data. : " & sErrorDescription & " (" & Hex(lErrorNumber) & ")" & Environment.NewLine
        lError = -545
        Resume SaveClose
    End Function
    ''' <summary>
    ''' Opens the column editor and applies its result to the list columns, redrawing when anything
    ''' changed. Nothing is saved; SaveColumns must be called for that.
    ''' </summary>
    Public Sub EditColumns()
        ' display the column editor form
        Dim lColumnCount As Int32
        Dim sColumnID As String = ""
        Dim bCursor As Boolean
        Dim i As Int32
        On Error Resume Next
        ' The wait cursor is set only if it is not already showing, and bCursor records that so
        ' the cursor is restored only by the code that set it.
        If Not System.Windows.Forms.Cursor.Current.Equals(System.Windows.Forms.Cursors.WaitCursor) Then
            bCursor = True
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        End If
        Using fEdit As New frmSREditColumns()
            With fEdit
                .SetupForm(True, mParentForm.mContactEditFields, mParentForm.CategoryCacheNet)
                .SetColumnCount(mListColumnCount)
                For i = 1 To COLUMNS_MAX
                    ' All ten IDs are passed, including those beyond the current count, so the
                    ' editor can offer earlier choices again.
                    .SetColumnDataID(i, mListColumnDataID(i))
                Next
                ' The normal cursor is shown while the dialog is open and the wait cursor is
                ' restored while changes are applied.
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                .ShowDialog(mParentForm)
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                If .bCancel = False Then
                    lColumnCount = .GetColumnCount
                    ' A new column count makes the old separator positions meaningless, so they
                    ' are equalized and both lists are marked for saving.
                    If mListColumnCount <> lColumnCount Then
                        mListColumnCount = lColumnCount
                        mbListColumnsChanged = True
                        Call EqualizeSeparators()
                        mbSeparatorChanged = True
                    End If
                    For i = 1 To lColumnCount
                        sColumnID = .GetColumnDataID(i)
                        ' Only IDs that differ raise the flag, so confirming the editor without
                        ' edits causes no redraw or save.
                        If mListColumnDataID(i) <> sColumnID Then
                            mListColumnDataID(i) = sColumnID
                            mbListColumnsChanged = True
                        End If
                    Next i
                    ' The column set is pushed to all slots before drawing, so the redraw fetches
                    ' data for the new columns.
                    If mbListColumnsChanged Then
                        Call SetSearchResultColumns()
                        Call DrawDisplay()
                    End If
                End If
            End With
            fEdit.Close()

        End Using
        If bCursor Then System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Switches between list and page view for the current result and returns the new mode (True =
    ''' list).
    ''' </summary>
    Public Function ToggleDisplayList() As Boolean
        On Error Resume Next
        mbIsDisplayList = Not mbIsDisplayList
        ' The old drawing is cleared because the two layouts do not cover the same pixels.
        Call GDIPictureBox.ClearGraphics(mPictureBox)
        Call SetSearchResultColumns()
        ' Column data caches are dropped because the two modes use different column sets, so
        ' cached rows would hold the wrong fields.
        Call ClearColumnDataCacheAll()
        ' The panel height is set for the new mode from the existing metrics; CalculateDimensions
        ' is not called here.
        mPictureBox.Height = SRPicHeight()
        ' MoveToTop resets the current slot to its first entry and draws it.
        Call MoveToTop()
        mParentForm.picSearchResult.Refresh()
        ToggleDisplayList = mbIsDisplayList
    End Function
    ''' <summary>
    ''' Returns the separator number whose drawn line is within 1 px of X (for example a line at 199
    ''' matches X 198..200), or 0 for no match or in page mode.
    ''' </summary>
    Public Function SeparatorByXPos(ByVal X As Int32) As Int32
        Dim i As Int32
        On Error Resume Next
        If mbIsDisplayList Then
            For i = 1 To mListColumnCount - 1
                If Math.Abs(X - mlSeparatorInPixels(i)) <= 1 Then
                    SeparatorByXPos = i
                    Exit Function
                End If
            Next i
        End If
    End Function
    ''' <summary>
    ''' Returns the 1-based list column under X: the first column whose separator is at or right of
    ''' X, otherwise the last column. With separators at 199 and 399 and 3 columns, X 250 gives 2
    ''' and X 500 gives 3. Page mode returns 0.
    ''' </summary>
    Public Function ColumnByXPos(ByVal X As Int32) As Int32
        Dim i As Int32
        On Error Resume Next
        If mbIsDisplayList Then
            ColumnByXPos = mListColumnCount
            For i = 1 To mListColumnCount - 1
                If X <= mlSeparatorInPixels(i) Then
                    ColumnByXPos = i
                    Exit Function
                End If
            Next i
        End If
    End Function
    ''' <summary>
    ''' Derives all list and page metrics from the font and the panel height, so it must run again
    ''' after the panel or font changes and before drawing. Example with font height 13 and panel
    ''' height 400: row 15, heading 18, 25 list rows, page cell 58, page size 12.
    ''' </summary>
    Public Sub CalculateDimensions()
        Dim lRemainingHeight As Int32
        Dim lPageCellHeight As Int32
        Dim lHeight As Int32
        Dim lW As Int32
        Dim lH As Int32
        On Error Resume Next
        ' list variables
        Call GDIPictureBox.StringSize(mPictureBox, "Ay", lW, lH)
        mlSRPageStringHeight = lH
        miSRPageCheckBoxWidth = lH
        ' string height includes spacing
        mlSRStringHeight = mlSRPageStringHeight + 2
        mlSRHeadingHeight = mlSRStringHeight + 3
        ' A minimum card height fits four text lines plus 1 px; with font height 13 that is 53.
        lPageCellHeight = 4 * mlSRPageStringHeight + 1
        mlSRPageHeadingHeight = mlSRPageStringHeight + 1
        lHeight = mPictureBox.Height

        ' list variables
        lRemainingHeight = lHeight - BORDER_MINBOTTOM - mlSRHeadingHeight
        ' List example: 400 - 4 - 18 = 378 px left, and 378\15 gives 25 rows.
        mlSRSize = lRemainingHeight \ mlSRStringHeight

        ' page variables
        lRemainingHeight = lHeight - BORDER_MINBOTTOM - SRP_TOPMARGIN - SRP_BOTTOMMARGIN - mlSRPageHeadingHeight - 1
        ' 353\53 gives 6 card rows per section.
        mlSRPageSize = lRemainingHeight \ lPageCellHeight
        ' At least one row per section, so a very short panel still gives a page size of 2 and the
        ' later divisions never divide by zero.
        If mlSRPageSize <= 0 Then mlSRPageSize = 1
        ' Leftover height is spread over the rows: 353\6 gives 58 px cells instead of 53.
        mlSRPageCellHeight = lRemainingHeight \ mlSRPageSize
        ' Doubled because both sections show that many rows; 6 rows make a page of 12.
        mlSRPageSize = mlSRPageSize * 2
    End Sub
    ''' <summary>
    ''' Redraws the current result in the active mode, then refreshes the parent form's description,
    ''' tabs and dashboard. A non-negative lDisplayIndex asks for just that entry to be redrawn.
    ''' </summary>
    Public Sub DrawDisplay(Optional ByVal lDisplayIndex As Int32 = -1)

        '  draws the display in current form

        '   lDisplayIndex: the index to be drawn and only this index, -1 = all

        On Error Resume Next
        ' Layout is suspended while drawing and resumed at the end with a layout pass.
        mPictureBox.SuspendLayout()
        If mbIsDisplayList Then
            '   display list
            Call DrawDisplayList2(lDisplayIndex)
            Call DisplayScrollBar()
        Else
            '   display page
            Call DisplayScrollBar()
            Call DrawDisplayPage(lDisplayIndex)
        End If
        ' Description and tabs are built after drawing, so they show the entry positions as
        ' clamped by the draw.
        Dim sTip = SRDescription()
        mParentForm.SetSRDescription(sTip)
        Call SetSearchResultTabs()
        Call mPictureBox.ResumeLayout(True)
        ' The dashboard gets the current active entry ID, or "" when the result is empty.
        Dim sEntryID = Me.ActiveEntryID()
        mParentForm.SetDashboardEntryID(sEntryID)
    End Sub
    ''' <summary>
    ''' Builds "scope : search description  (n of m contacts)" for the current result; either
    ''' optional part can be left out.
    ''' </summary>
    Public Function SRDescription(Optional bIncludeFolderName As Boolean = True, Optional bIncludeContactCount As Boolean = True) As String
        On Error GoTo DrawDisplay_Error
        Dim sScope As String = ""
        Dim sCount As String = ""
        Dim i As Int32
        Dim sDescription As String = ""
        Dim j As Int32 = mSRIndex(0)
        Dim sr As AccPBSearchResult = mSearchResult(j)
        sDescription = sr.DescriptionOfSearch.Trim
        If bIncludeFolderName Then
            ' The scope name comes from the first matching kind, in order: campaign, campaign
            ' group, website, import folder, and otherwise the folder scope.
            If sr.IsSearchOnCampaign Then
                sScope = sr.SearchOnCampaignName.Trim
            ElseIf sr.IsSearchOnCampaignGroup Then
                sScope = sr.SearchOnCampaignGroupName.Trim
            ElseIf sr.IsSearchOnWebsite Then
                sScope = sr.SearchOnWebsiteName.Trim
            ElseIf sr.IsSearchOnImportFolder Then
                sScope = sr.SearchOnImportFolderName.Trim
            Else
                sScope = sr.FolderScopeName.Trim
            End If
        End If
        sr = Nothing

        ' The separator " : " is added only when both parts are present; otherwise the one
        ' non-empty part, or "", is used.
        If sDescription.Length > 0 AndAlso sScope.Length > 0 Then
            sDescription = sScope & " : " & sDescription
        Else
            sDescription = sScope & sDescription
        End If
        If bIncludeContactCount Then
            i = mSearchResult(j).ContactCount
            ' For one contact the suffix is "  (1 contact)". For more, with active index 4 of 120,
            ' it is "  (5 of 120 contacts)"; an empty result adds nothing.
            If i > 0 Then
                If i = 1 Then
                    sCount = "  (1 contact)"
                Else
                    sCount = "  ("
                    If mlSRActiveEntry(j) >= 0 Then
                        sCount = sCount & (mlSRActiveEntry(j) + 1).ToString & " of "
                    End If
                    sCount = sCount & i.ToString & " contacts)"
                End If
                sDescription = sDescription & sCount
            End If
        End If
' Any error jumps here and returns whatever text had been built so far.
DrawDisplay_Error:
        Return sDescription
    End Function
    ''' <summary>
    ''' Shows and sizes the parent's vertical scrollbar for the list view of the current result, and
    ''' hides it in page view or when there is at most one entry.
    ''' </summary>
    Private Sub DisplayScrollBar()
        ' Display the scrollbar if there are enough results
        Dim i As Int32
        Dim j As Int32
        Dim lValue As Int32
        On Error Resume Next
        j = mSRIndex(0)
        i = mSearchResult(j).ContactCount
        If Not mbIsDisplayList Then
            mParentForm.ALVsb.Visible = False
        ElseIf i <= 1 Then
            mParentForm.ALVsb.Visible = False
        Else
            With mParentForm
                ' Tag is "1" for the duration of the adjustments below and cleared once the bar is
                ' set up.
                .ALVsb.Tag = "1"
                If .ALVsb.Minimum <> 0 Then .ALVsb.Minimum = 0
                ' A WinForms scrollbar can only reach Maximum - LargeChange + 1, so Maximum is set
                ' to make that equal the last index. With 100 entries and LargeChange 25, Maximum
                ' becomes 123 and the reachable maximum is 99.
                If .ALVsb.Maximum - .ALVsb.LargeChange + 1 <> i - 1 Then .ALVsb.Maximum = i - 1 + .ALVsb.LargeChange - 1
                ' When the row count changes, Maximum is shifted by the same amount first so the
                ' reachable maximum stays at the last index. Going from 25 to 20 rows turns 123
                ' into 118, and 118 - 20 + 1 is still 99.
                If .ALVsb.LargeChange <> mlSRSize Then
                    lValue = mlSRSize
                    .ALVsb.Maximum = .ALVsb.Maximum + lValue - .ALVsb.LargeChange
                    .ALVsb.LargeChange = lValue
                End If
                .ALVsb.SmallChange = 1
                ' The bar tracks the active entry rather than the first visible one.
                .ALVsb.Value = mlSRActiveEntry(j)
                ' The bar is brought to the front only when it is about to appear; the button pad,
                ' when visible, is then raised above it.
                If Not .ALVsb.Visible Then .ALVsb.BringToFront()

                If .ButtonPadVisible Then .ButtonPadPic.BringToFront()

                .ALVsb.Visible = True
                .ALVsb.Tag = ""
            End With

        End If
    End Sub
    ''' <summary>
    ''' Builds the tab captions for Current and Previous only, since the Third result has no tab.
    ''' The parent form draws them itself from the strings and colors set here.
    ''' </summary>
    Private Sub SetSearchResultTabs()
        ' SearchResultIndex_Max - 1 is 1, so the array holds exactly the two captions at 0 and 1.
        Dim sTabs(SearchResultIndex_Max - 1) As String ' index zero is SearchResultIndex_Enum.Current
        Dim lSRIndex As Int32
        Dim lContactCount As Int32
        Dim sTab1 As String = ""
        Dim sTab2 As String = ""
        Dim i As Int32
        On Error Resume Next
        ' set sTab1 and sTab2 strings
        For i = 0 To SearchResultIndex_Max - 1
            sTabs(i) = " Search Result: "
            lSRIndex = mSRIndex(i)
            lContactCount = mSearchResult(lSRIndex).ContactCount
            If lContactCount > 0 Then
                ' Produces, for example, " Current Search Result: 3 of 40", or " Previous Search
                ' Result: Empty" for an empty result.
                If mlSRActiveEntry(lSRIndex) >= 0 Then
                    sTabs(i) = sTabs(i) & (mlSRActiveEntry(lSRIndex) + 1).ToString & " of "
                End If
                sTabs(i) = sTabs(i) & lContactCount.ToString
            Else
                sTabs(i) = sTabs(i) & "Empty"
            End If
            If i = 0 Then
                sTab1 = " Current" & sTabs(i)
            Else
                sTab2 = " Previous" & sTabs(i)
            End If
        Next i
        With mParentForm
            'just set the basic token here and draw it myself so I can control colors
            .SetSRCurrent(sTab1)
            .SetSRPrevious(sTab2)
            .SetSRColors()
        End With
    End Sub
    ''' <summary>
    ''' Moves the active entry of the current result down by one, scrolling when it leaves the
    ''' visible window. Nothing happens at the last entry or on an empty result.
    ''' </summary>
    Public Sub ScrollDown()
        ' Set display for current search result to one entry lower
        ' Update the display
        Dim lSRIndex As Int32
        Dim lSRCount As Int32
        Dim lLines As Int32
        On Error Resume Next
        lSRIndex = mSRIndex(0)
        lSRCount = mSearchResult(lSRIndex).ContactCount
        If lSRCount > 0 Then
            ' The last entry cannot move further down.
            If mlSRActiveEntry(lSRIndex) < lSRCount - 1 Then
                If mbIsDisplayList Then
                    lLines = mlSRSize
                Else
                    lLines = mlSRPageSize
                End If
                ' An active entry above the window means the state is out of step, so both are
                ' reset to the top and everything is redrawn.
                If mlSRActiveEntry(lSRIndex) < mlSRFirstVisibleEntry(lSRIndex) Then
                    mlSRActiveEntry(lSRIndex) = 0
                    mlSRFirstVisibleEntry(lSRIndex) = 0
                    Call DrawDisplay()
                ElseIf mlSRActiveEntry(lSRIndex) < mlSRFirstVisibleEntry(lSRIndex) + lLines - 1 Then
                    ' new active entry is already visible
                    mlSRActiveEntry(lSRIndex) = mlSRActiveEntry(lSRIndex) + 1
                    ' When the next entry is already visible, only the old and new rows are
                    ' redrawn.
                    Call DrawDisplay(mlSRActiveEntry(lSRIndex) - 1)
                    Call DrawDisplay(mlSRActiveEntry(lSRIndex))
                Else
                    ' The active entry was on the last visible row. List mode shifts the window by
                    ' one row, and page mode advances a whole page. Example with 25 rows: first 0
                    ' and active 24 become first 1 and active 25.
                    mlSRActiveEntry(lSRIndex) = mlSRActiveEntry(lSRIndex) + 1
                    If mbIsDisplayList Then
                        mlSRFirstVisibleEntry(lSRIndex) = mlSRFirstVisibleEntry(lSRIndex) + 1
                        ' The window never starts past count minus rows, so the last row stays at
                        ' the bottom of the list.
                        If mlSRFirstVisibleEntry(lSRIndex) > lSRCount - lLines Then
                            mlSRFirstVisibleEntry(lSRIndex) = lSRCount - lLines
                        End If
                    Else
                        ' DrawDisplayPage recomputes the page start from the active entry anyway,
                        ' so this stays on a page boundary.
                        mlSRFirstVisibleEntry(lSRIndex) = mlSRFirstVisibleEntry(lSRIndex) + mlSRPageSize
                    End If
                    Call DrawDisplay()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Moves both the window and the active entry of the current result down by one screen. Nothing
    ''' happens at the last entry.
    ''' </summary>
    Public Sub ScrollPageDown()
        ' Set display for current search result one page lower
        ' Update the display
        Dim lSRIndex As Int32
        Dim lSRCount As Int32
        Dim lLines As Int32
        On Error Resume Next
        lSRIndex = mSRIndex(0)
        lSRCount = mSearchResult(lSRIndex).ContactCount
        If lSRCount > 0 Then
            If mlSRActiveEntry(lSRIndex) < lSRCount - 1 Then
                If mbIsDisplayList Then
                    lLines = mlSRSize
                    ' List example with 25 rows and 60 entries: first 30 becomes 55, which is
                    ' clamped to 35 so the last row fills the bottom.
                    mlSRFirstVisibleEntry(lSRIndex) = mlSRFirstVisibleEntry(lSRIndex) + lLines
                    If mlSRFirstVisibleEntry(lSRIndex) > lSRCount - lLines Then
                        mlSRFirstVisibleEntry(lSRIndex) = lSRCount - lLines
                    End If
                Else
                    lLines = mlSRPageSize
                    ' In page mode the window advances only if another page starts after it; for
                    ' example, with 30 entries at 12 per page, 12 becomes 24 but 24 stays.
                    If mlSRFirstVisibleEntry(lSRIndex) < lSRCount - lLines Then
                        mlSRFirstVisibleEntry(lSRIndex) = mlSRFirstVisibleEntry(lSRIndex) + lLines
                    End If
                End If
                mlSRActiveEntry(lSRIndex) = mlSRActiveEntry(lSRIndex) + lLines
                ' The active entry moves by the same amount and is clamped to the last entry; for
                ' example 40 + 25 = 65 becomes 59.
                If mlSRActiveEntry(lSRIndex) >= lSRCount Then mlSRActiveEntry(lSRIndex) = lSRCount - 1
                Call DrawDisplay()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirror of ScrollDown: moves the active entry up by one, scrolling when it leaves the window.
    ''' Nothing happens at the first entry.
    ''' </summary>
    Public Sub ScrollUp()
        ' Set display for current search result to one entry higher
        ' Update the display
        Dim lSRIndex As Int32
        Dim lSRCount As Int32
        On Error Resume Next
        lSRIndex = mSRIndex(0)
        lSRCount = mSearchResult(lSRIndex).ContactCount
        If lSRCount > 0 Then
            If mlSRActiveEntry(lSRIndex) > 0 Then
                ' An active entry above the window means the state is out of step, so everything
                ' is reset to the top.
                If mlSRActiveEntry(lSRIndex) < mlSRFirstVisibleEntry(lSRIndex) Then
                    mlSRActiveEntry(lSRIndex) = 0
                    mlSRFirstVisibleEntry(lSRIndex) = 0
                    Call DrawDisplay()
                ElseIf mlSRActiveEntry(lSRIndex) > mlSRFirstVisibleEntry(lSRIndex) Then
                    ' new active entry is already displayed
                    mlSRActiveEntry(lSRIndex) = mlSRActiveEntry(lSRIndex) - 1
                    ' When the previous entry is still visible, only the old and new rows are
                    ' redrawn.
                    Call DrawDisplay(mlSRActiveEntry(lSRIndex) + 1)
                    Call DrawDisplay(mlSRActiveEntry(lSRIndex))
                Else
                    ' The active entry was on the first visible row. List mode shifts the window
                    ' up by one row, clamped at 0, and page mode goes back a whole page.
                    mlSRActiveEntry(lSRIndex) = mlSRActiveEntry(lSRIndex) - 1
                    If mbIsDisplayList Then
                        mlSRFirstVisibleEntry(lSRIndex) = mlSRFirstVisibleEntry(lSRIndex) - 1
                        If mlSRFirstVisibleEntry(lSRIndex) < 0 Then
                            mlSRFirstVisibleEntry(lSRIndex) = 0
                        End If
                    Else
                        mlSRFirstVisibleEntry(lSRIndex) = mlSRFirstVisibleEntry(lSRIndex) - mlSRPageSize
                    End If
                    Call DrawDisplay()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Moves both the window and the active entry of the current result up by one screen, each
    ''' clamped at 0. With 25 rows, first 10 and active 20 both become 0.
    ''' </summary>
    Public Sub ScrollPageUp()
        ' Set display for current search result one page higher
        ' Update the display
        Dim lSRIndex As Int32
        Dim lSRCount As Int32
        Dim lLines As Int32
        On Error Resume Next
        lSRIndex = mSRIndex(0)
        lSRCount = mSearchResult(lSRIndex).ContactCount
        If mlSRActiveEntry(lSRIndex) > 0 AndAlso lSRCount > 0 Then
            If mbIsDisplayList Then
                lLines = mlSRSize
            Else
                lLines = mlSRPageSize
            End If
            mlSRFirstVisibleEntry(lSRIndex) = mlSRFirstVisibleEntry(lSRIndex) - lLines
            If mlSRFirstVisibleEntry(lSRIndex) < 0 Then
                mlSRFirstVisibleEntry(lSRIndex) = 0
            End If
            mlSRActiveEntry(lSRIndex) = mlSRActiveEntry(lSRIndex) - lLines
            If mlSRActiveEntry(lSRIndex) < 0 Then
                mlSRActiveEntry(lSRIndex) = 0
            End If
            Call DrawDisplay()
        End If
    End Sub
    ''' <summary>
    ''' Resets the current slot to its first entry and redraws everything; MoveToPoint,
    ''' ToggleDisplayList and the combine methods rely on this to refresh.
    ''' </summary>
    Public Sub MoveToTop()
        Dim lSRIndex As Int32
        On Error Resume Next
        lSRIndex = mSRIndex(0)
        mlSRActiveEntry(lSRIndex) = 0
        mlSRFirstVisibleEntry(lSRIndex) = 0
        Call DrawDisplay()
    End Sub
    ''' <summary>
    ''' Makes the last entry active and positions the window so it is visible.
    ''' </summary>
    Public Sub MoveToEnd()
        Dim lSRIndex As Int32
        Dim lSRCount As Int32
        On Error Resume Next
        lSRIndex = mSRIndex(0)
        lSRCount = mSearchResult(lSRIndex).ContactCount
        mlSRActiveEntry(lSRIndex) = lSRCount - 1
        If mbIsDisplayList Then
            ' With fewer entries than rows this goes negative; DrawDisplayList2 resets it to 0
            ' when the count fits on screen.
            mlSRFirstVisibleEntry(lSRIndex) = lSRCount - mlSRSize
        Else
            ' Rounds down to a page boundary. For 25 entries at 12 per page that is 24. For 24
            ' entries it is also 24, past the last entry, and DrawDisplayPage then recomputes
            ' 23\12*12 = 12 from the active entry.
            mlSRFirstVisibleEntry(lSRIndex) = lSRCount \ mlSRPageSize * mlSRPageSize
        End If
        Call DrawDisplay()
    End Sub
    ''' <summary>
    ''' Makes lNewIndex the active entry of the current result with the smallest redraw possible;
    ''' indexes outside the result are ignored.
    ''' </summary>
    Public Sub MoveTo(ByVal lNewIndex As Int32)
        ' set active entry to the new index
        Dim lOldIndex As Int32
        Dim lSRIndex As Int32
        Dim lSRCount As Int32
        Dim lLines As Int32
        On Error Resume Next
        lSRIndex = mSRIndex(0)
        lSRCount = mSearchResult(lSRIndex).ContactCount
        If lNewIndex >= 0 AndAlso lNewIndex < lSRCount Then
            If lNewIndex <> mlSRActiveEntry(lSRIndex) Then
                If mbIsDisplayList Then
                    lLines = mlSRSize
                Else
                    lLines = mlSRPageSize
                End If
                ' Neighbouring entries go through ScrollDown and ScrollUp, which already handle
                ' the edge of the window.
                If lNewIndex = mlSRActiveEntry(lSRIndex) + 1 Then
                    Call ScrollDown()
                ElseIf lNewIndex = mlSRActiveEntry(lSRIndex) - 1 Then
                    Call ScrollUp()
                ElseIf lNewIndex >= mlSRFirstVisibleEntry(lSRIndex) AndAlso lNewIndex < mlSRFirstVisibleEntry(lSRIndex) + lLines Then
                    ' new index is already displayed
                    lOldIndex = mlSRActiveEntry(lSRIndex)
                    mlSRActiveEntry(lSRIndex) = lNewIndex
                    Call DrawDisplay(lOldIndex)
                    Call DrawDisplay(lNewIndex)
                Else
                    If lNewIndex < mlSRFirstVisibleEntry(lSRIndex) Then
                        ' The window moves in whole screens until it contains the target, then is
                        ' clamped at 0.
                        Do While lNewIndex < mlSRFirstVisibleEntry(lSRIndex)
                            mlSRFirstVisibleEntry(lSRIndex) = mlSRFirstVisibleEntry(lSRIndex) - lLines
                        Loop
                        If mlSRFirstVisibleEntry(lSRIndex) < 0 Then
                            mlSRFirstVisibleEntry(lSRIndex) = 0
                        End If
                    Else
                        ' Forward case, for example with 25 rows and 70 entries, first 0 and
                        ' target 60: the window steps to 25, then 50, then is clamped to 70 - 25 =
                        ' 45, so entries 45..69 are shown.
                        Do While lNewIndex >= mlSRFirstVisibleEntry(lSRIndex) + lLines
                            mlSRFirstVisibleEntry(lSRIndex) = mlSRFirstVisibleEntry(lSRIndex) + lLines
                        Loop
                        If mlSRFirstVisibleEntry(lSRIndex) > lSRCount - lLines Then
                            mlSRFirstVisibleEntry(lSRIndex) = lSRCount - lLines
                        End If
                    End If
                    mlSRActiveEntry(lSRIndex) = lNewIndex
                    Call DrawDisplay()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Swaps Current and Previous, then redraws the newly current result with its own saved scroll
    ''' position.
    ''' </summary>
    Public Sub ActivateSR2()
        Dim lTempIndex As Int32
        On Error Resume Next
        lTempIndex = mSRIndex(0)
        mSRIndex(0) = mSRIndex(1)
        mSRIndex(1) = lTempIndex
        mlSR1Tab = 1 - mlSR1Tab
        Call DrawDisplay()
    End Sub
    ''' <summary>
    ''' Rotates all three positions: the old Previous becomes Current, the old Third becomes
    ''' Previous and the old Current becomes Third; then redraws.
    ''' </summary>
    Public Sub RotateSR()
        Dim lTempIndex As Int32
        On Error Resume Next
        lTempIndex = mSRIndex(0)
        mSRIndex(0) = mSRIndex(1)
        mSRIndex(1) = mSRIndex(2)
        mSRIndex(2) = lTempIndex
        mlSR1Tab = 1 - mlSR1Tab
        Call DrawDisplay()
    End Sub
    ''' <summary>
    ''' Frees a slot for a new search without losing the current result. Every search method calls
    ''' it before picking its slot, even when Index is not Current.
    ''' </summary>
    Public Sub AdjustSRs()
        ' switch active result sets - use before beginning a new search
        Dim lTempIndex As Int32
        On Error Resume Next
        ' An empty current result is simply overwritten and the mapping stays as it is.
        If mSearchResult(mSRIndex(0)).ContactCount > 0 Then
            ' An empty Previous slot becomes the new Current, so the old current result moves to
            ' Previous.
            If mSearchResult(mSRIndex(1)).ContactCount <= 0 Then
                lTempIndex = mSRIndex(0)
                mSRIndex(0) = mSRIndex(1)
                mSRIndex(1) = lTempIndex
            Else
                ' Otherwise the Third slot is reused: it becomes Current, the old Current becomes
                ' Previous and the old Previous becomes Third, which drops the oldest result.
                lTempIndex = mSRIndex(2)
                mSRIndex(2) = mSRIndex(1)
                mSRIndex(1) = mSRIndex(0)
                mSRIndex(0) = lTempIndex
            End If
            mlSR1Tab = 1 - mlSR1Tab
        End If
    End Sub

    ''' <summary>
    ''' Clears all checks in the given result and refreshes, but skips both when nothing is checked.
    ''' </summary>
    Public Sub ClearAllChecked(Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current)
        Dim lSRIndex As Int32
        On Error Resume Next
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            lSRIndex = mSRIndex(Index)
            If mSearchResult(lSRIndex).CheckedCount > 0 Then
                mSearchResult(lSRIndex).ClearAllChecked()
                Call RefreshScreen(Index)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets or clears the checks over a range, then refreshes the given position; range handling is
    ''' left to the result.
    ''' </summary>
    Public Sub SetCheckedByRange(ByVal lStart As Int32, ByVal lEnd As Int32, ByVal bCheck As Boolean, Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current)
        On Error Resume Next
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            mSearchResult(mSRIndex(Index)).SetCheckedByRange(lStart, lEnd, bCheck)
            Call RefreshScreen(Index)
        End If
    End Sub
    ''' <summary>
    ''' Toggles one entry's check without redrawing; the caller decides how to refresh.
    ''' </summary>
    Public Function ToggleCheckedByIndex(ByVal lEntryIndex As Int32, Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current) As Boolean
        On Error Resume Next
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            ToggleCheckedByIndex = mSearchResult(mSRIndex(Index)).ToggleCheckedByIndex(lEntryIndex)
        End If
    End Function
    Public Function ToggleActiveChecked(Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current) As Boolean
        On Error Resume Next
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            ' Uses the active entry of the slot mapped to Index and returns the toggle's result
            ' without redrawing.
            ToggleActiveChecked = ToggleCheckedByIndex(mlSRActiveEntry(mSRIndex(Index)), Index)
        End If
    End Function
    ''' <summary>
    ''' Keeps only checked entries. When the result changed, its scroll state is reset to the top;
    ''' the display is refreshed either way.
    ''' </summary>
    Public Function KeepCheckedEntries(Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current) As Boolean
        Dim lSRIndex As Int32
        On Error Resume Next
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            lSRIndex = mSRIndex(Index)
            KeepCheckedEntries = mSearchResult(lSRIndex).KeepCheckedEntries
            If KeepCheckedEntries Then
                mlSRActiveEntry(lSRIndex) = 0
                mlSRFirstVisibleEntry(lSRIndex) = 0
            End If
            Call RefreshScreen(Index)
        End If
    End Function
    ''' <summary>
    ''' Keeps only unchecked entries. The scroll reset and refresh happen only when the result
    ''' reports a change.
    ''' </summary>
    Public Function KeepUncheckedEntries(Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current) As Boolean
        Dim lSRIndex As Int32
        On Error Resume Next
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            lSRIndex = mSRIndex(Index)
            KeepUncheckedEntries = mSearchResult(lSRIndex).KeepUncheckedEntries
            If KeepUncheckedEntries Then
                mlSRActiveEntry(lSRIndex) = 0
                mlSRFirstVisibleEntry(lSRIndex) = 0
                Call RefreshScreen(Index)
            End If
        End If
    End Function
    Public Sub SetAllChecked(Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current)
        Dim lSRIndex As Int32

        On Error Resume Next
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            lSRIndex = mSRIndex(Index)
            mSearchResult(lSRIndex).SetAllChecked()
            Call RefreshScreen(Index)
        End If

    End Sub
    ''' <summary>
    ''' Returns the entry ID at a position among the checked entries, or "" on a bad position or
    ''' failure.
    ''' </summary>
    Public Function CheckedEntryID(ByVal lCheckedIndex As Int32, Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current) As String
        On Error Resume Next
        CheckedEntryID = ""
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            CheckedEntryID = mSearchResult(mSRIndex(Index)).CheckedEntryID(lCheckedIndex)
        End If
    End Function
    Public Function EntryID(ByVal lIndex As Int32, Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current) As String
        On Error Resume Next
        EntryID = ""
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            ' Uses the result's default indexer, as ActiveEntryID does; an out-of-range lIndex
            ' errors and returns "".
            EntryID = mSearchResult(mSRIndex(Index))(lIndex)
        End If
    End Function
    Public Function EntryIDIndex(ByVal sEntryID As String, Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current) As Int32
        On Error Resume Next
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            ' Reverse lookup of an entry's position; the value for a missing ID comes from the
            ' result, and any failure returns 0.
            EntryIDIndex = mSearchResult(mSRIndex(Index)).EntryIDIndex(sEntryID)
        End If
    End Function
    ''' <summary>
    ''' Empties one result and turns it back into a folder search. Its scope is set to blank or to
    ''' the class-level scope, and its scroll state is reset and refreshed.
    ''' </summary>
    Public Sub ClearSearchResult(Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current, Optional ByVal bClearFolderScope As Boolean = False)
        Dim lSRIndex As Int32
        Dim sr As AccPBSearchResult
        On Error Resume Next
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            lSRIndex = mSRIndex(Index)
            sr = mSearchResult(lSRIndex)

            sr.SearchOn = AccPBSearchResult.SearchOn_Enum.Folder
            If bClearFolderScope Then
                sr.FolderScopeID = ""
                sr.FolderScopeName = ""
            Else
                sr.FolderScopeID = FolderScopeID
                sr.FolderScopeName = FolderScopeName
            End If

            sr.ClearSearchResult()
            sr = Nothing
            mlSRActiveEntry(lSRIndex) = 0
            mlSRFirstVisibleEntry(lSRIndex) = 0
            Call RefreshScreen(Index)
        End If
    End Sub

    ''' <summary>
    ''' Removes one entry from a single result and refreshes only when something was removed and
    ''' bRefreshScreen is True.
    ''' </summary>
    Public Function RemoveEntryByEntryID(ByVal sEntryID As String, ByVal bRefreshScreen As Boolean, Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current) As Boolean
        Dim lSRIndex As Int32
        On Error Resume Next
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            lSRIndex = mSRIndex(Index)
            RemoveEntryByEntryID = mSearchResult(lSRIndex).RemoveEntryByEntryID(sEntryID)
            If RemoveEntryByEntryID Then
                If bRefreshScreen Then
                    Call RefreshScreen(Index)
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Removes the entry from all three results. It returns True if any of them held it and
    ''' refreshes each position that changed.
    ''' </summary>
    Public Function RemoveEntryByEntryIDAll(ByVal sEntryID As String, ByVal bRefreshScreen As Boolean) As Boolean
        Dim bRemoved As Boolean
        Dim lSRIndex As Int32
        Dim i As Int32
        On Error Resume Next
        RemoveEntryByEntryIDAll = False
        For i = 0 To SearchResultIndex_Max
            lSRIndex = mSRIndex(i)
            bRemoved = mSearchResult(lSRIndex).RemoveEntryByEntryID(sEntryID)
            RemoveEntryByEntryIDAll = RemoveEntryByEntryIDAll Or bRemoved
            If bRemoved Then
                If bRefreshScreen Then
                    Call RefreshScreen(i)
                End If
            End If
        Next i
    End Function
    ''' <summary>
    ''' Removes by position in the given result and refreshes when the removal happened.
    ''' </summary>
    Public Function RemoveEntryByIndex(ByVal EntryIndex As Int32, Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current) As Boolean
        Dim lSRIndex As Int32
        On Error Resume Next
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            lSRIndex = mSRIndex(Index)
            RemoveEntryByIndex = mSearchResult(lSRIndex).RemoveEntryByIndex(EntryIndex)
            If RemoveEntryByIndex Then Call RefreshScreen(Index)
        End If
    End Function
    ''' <summary>
    ''' Removes the active entry of the given result through RemoveEntryByIndex, so the same refresh
    ''' applies.
    ''' </summary>
    Public Function RemoveActiveEntry(Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current) As Boolean
        Dim lSRIndex As Int32
        On Error Resume Next
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            lSRIndex = mSRIndex(Index)
            RemoveActiveEntry = RemoveEntryByIndex(mlSRActiveEntry(lSRIndex), Index)
        End If
    End Function
    ''' <summary>
    ''' Current is redrawn in full, Previous only needs its tab caption updated, and Third has
    ''' nothing on screen.
    ''' </summary>
    Private Sub RefreshScreen(ByVal Index As Int32)
        On Error Resume Next
        If Index = SearchResultIndex_Enum.Current Then
            Call DrawDisplay()
        ElseIf Index = SearchResultIndex_Enum.Previous Then
            Call SetSearchResultTabs()
        End If
    End Sub
    ''' <summary>
    ''' Public wrapper that redraws the current result in full.
    ''' </summary>
    Public Sub RefreshCurrentScreen()
        On Error Resume Next
        Call DrawDisplay()
    End Sub
    Public Function ScopeIDIsSearchable() As Boolean
        On Error Resume Next
        ' A Nothing scope makes Length fail and Resume Next returns False; myNew starts the scope
        ' as "", which also returns False.
        If FolderScopeID.Length > 0 Then
            ScopeIDIsSearchable = PBSearchScope.ScopeIDIsSearchable(FolderScopeID)
        End If
    End Function
    Public Function ScopeIDIsAllContacts() As Boolean
        On Error Resume Next
        If FolderScopeID.Length > 0 Then
            ScopeIDIsAllContacts = PBSearchScope.ScopeIDIsAllContacts(FolderScopeID)
        End If
    End Function
    ''' <summary>
    ''' Pattern shared by every search method: set the searching flag and wait cursor, rotate
    ''' results, fill the slot mapped to Index, reset its scroll state, refresh, restore the cursor
    ''' and optionally show an error. It returns the result's error code, or 0 when Index is out of
    ''' range.
    ''' </summary>
    Public Function SearchByCriteria(ByVal uCriteria As AccItemIDs, ByVal bDoMsg As Boolean, Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current, Optional ByVal sSearchDescription As String = "", Optional ByVal bSortByCompany As Boolean = False) As Int32
        ' search by criteria at index
        Dim lError As Int32
        Dim lSRIndex As Int32
        Dim bCursor As Boolean
        On Error Resume Next
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            ' Marks the search as running; IsSearching exposes it to callers.
            mbIsSearching = True
            If Not System.Windows.Forms.Cursor.Current.Equals(System.Windows.Forms.Cursors.WaitCursor) Then
                bCursor = True
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            End If
            ' Rotation happens before the slot is looked up, so Index refers to the mapping after
            ' rotation.
            AdjustSRs()
            lSRIndex = mSRIndex(Index)
            ' Limit and folder scope are copied in, so the slot searches within the class-level
            ' folder scope.
            With mSearchResult(lSRIndex)
                .LimitSize = LimitSize
                .SearchOn = AccPBSearchResult.SearchOn_Enum.Folder
                .FolderScopeID = FolderScopeID
                .FolderScopeName = FolderScopeName
                lError = .SearchByCriteriaApi(uCriteria, sSearchDescription, bSortByCompany)
                If lError <> 0 Then ErrorDescription = .ErrorDescription
            End With
            ' The scroll state is reset even when the search failed, so the redraw starts at the
            ' top of whatever the slot now holds.
            mlSRActiveEntry(lSRIndex) = 0
            mlSRFirstVisibleEntry(lSRIndex) = 0
            Call RefreshScreen(Index)
            If bCursor Then System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            mbIsSearching = False
        End If
        ' The message is outside the range check; an out-of-range Index leaves lError 0, so
        ' nothing is shown.
        If bDoMsg AndAlso lError <> 0 Then MAIN1.oaMsgBox(mParentForm, "Unable to Search." & Environment.NewLine & Environment.NewLine & ErrorDescription, "")
        SearchByCriteria = lError
    End Function
    Public Sub GroupCommon()
        On Error Resume Next
        ' Combines the current result with the previous one, leaving the outcome in the current
        ' slot, then MoveToTop redraws from the first entry.
        mSearchResult(mSRIndex(0)).GroupCommon(mSearchResult(mSRIndex(1)))
        Call MoveToTop()
    End Sub
    Public Sub RemoveCommon()
        On Error Resume Next
        ' Same pairing as GroupCommon: the current result is changed using the previous one, then
        ' the display restarts at the top.
        mSearchResult(mSRIndex(0)).RemoveCommon(mSearchResult(mSRIndex(1)))
        Call MoveToTop()
    End Sub
    Public Function MergeAll() As Int32
        On Error Resume Next
        With mSearchResult(mSRIndex(0))
            ' A non-zero return copies the current result's error text into ErrorDescription
            ' before redrawing.
            MergeAll = .MergeAll(mSearchResult(mSRIndex(1)))
            If MergeAll <> 0 Then ErrorDescription = .ErrorDescription
        End With
        Call MoveToTop()
    End Function
    Public Sub SortByFieldsClear(Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current)
        On Error Resume Next
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            ' Clears the sort field list; with SortByFieldsAdd this prepares SortByFields, and
            ' none of the three redraws until SortByFields.
            mSearchResult(mSRIndex(Index)).SortByFieldsClear()
        End If
    End Sub
    Public Function SortByFieldsAdd(ByVal sFieldID As String, Optional ByVal bDescending As Boolean = False, Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current) As Boolean
        Dim lSRIndex As Int32
        On Error Resume Next
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            lSRIndex = mSRIndex(Index)
            SortByFieldsAdd = mSearchResult(lSRIndex).SortByFieldsAdd(sFieldID, bDescending)
        End If
    End Function
    Public Sub SortByFields(Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current)
        Dim lSRIndex As Int32
        On Error Resume Next
        ' The wait cursor is set and reset unconditionally, unlike the search methods, which keep
        ' a cursor that was already set.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            lSRIndex = mSRIndex(Index)
            ' Re-sorts the slot by the added fields, then refreshes its position.
            mSearchResult(lSRIndex).SearchSortByFields(False)
            Call RefreshScreen(Index)
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    Public Function IsSortedByName(Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current) As Boolean
        On Error Resume Next
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            IsSortedByName = mSearchResult(mSRIndex(Index)).IsSortedByName()
        End If
    End Function
    Public Function IsSortedByLastName(Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current) As Boolean
        On Error Resume Next
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            IsSortedByLastName = mSearchResult(mSRIndex(Index)).IsSortedByLastName()
        End If
    End Function
    Public Function IsSortedByFirstName(Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current) As Boolean
        On Error Resume Next
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            IsSortedByFirstName = mSearchResult(mSRIndex(Index)).IsSortedByFirstName()
        End If
    End Function
    Public Function IsSortedByCompany(Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current) As Boolean
        On Error Resume Next
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            IsSortedByCompany = mSearchResult(mSRIndex(Index)).IsSortedByCompany()
        End If
    End Function

    Public Sub New(ByVal uParentForm As DbmainFrm)

        ' The parent form is linked before myNew, which creates the slots and applies the default
        ' columns.
        mParentForm = uParentForm
        Call myNew()
    End Sub
    Private Sub myNew()
        On Error Resume Next
        ' search results
        mSearchResult(0) = New AccPBSearchResult
        mSearchResult(1) = New AccPBSearchResult
        mSearchResult(2) = New AccPBSearchResult
        ' Identity mapping: Current is slot 0, Previous slot 1, Third slot 2.
        mSRIndex(0) = 0
        mSRIndex(1) = 1
        mSRIndex(2) = 2
        '' limit
        LimitSize = 0
        SearchOnCampaignID = ""
        SearchOnCampaignName = ""
        SearchOnCampaignActivity = ""
        SearchOnCampaignGroupID = ""
        SearchOnCampaignGroupName = ""
        SearchOnCampaignGroupActivity = ""
        SearchOnWebsiteID = ""
        SearchOnWebsiteName = ""
        SearchOnWebsiteActivity = ""
        FolderScopeID = ""
        FolderScopeName = ""

        ' Starts in list view; GetColumns may switch to page view from the saved SRView.
        mbIsDisplayList = True
        mbIsDisplayListOriginalValue = mbIsDisplayList
        Call SetColumnDefaults()
    End Sub

    ''' <summary>
    ''' Restores the fixed page field set and the default list columns, and pushes them into all
    ''' slots. GetColumns falls back to this when saved columns are invalid.
    ''' </summary>
    Public Sub SetColumnDefaults()
        On Error Resume Next
        ' DrawDisplayPage reads these positions directly: 1 name, 2 company, 3 department, 4-5
        ' street lines, 6-9 city, state, zip and country, and 11-18 four phone type and phone
        ' pairs.
        mPageColumnCount = 18
        ReDim mPageColumnDataID(mPageColumnCount)
        mPageColumnDataID(1) = "PEX_NameLF"
        mPageColumnDataID(2) = "PNA_Company"
        mPageColumnDataID(3) = "PAD_Dept1"
        mPageColumnDataID(4) = "PAD_StreetA1"
        mPageColumnDataID(5) = "PAD_StreetB1"
        mPageColumnDataID(6) = "PAD_City1"
        mPageColumnDataID(7) = "PAD_State1"
        mPageColumnDataID(8) = "PAD_Zip1"
        mPageColumnDataID(9) = "PAD_Country1"
        mPageColumnDataID(10) = "PAD_County1"

        ' Odd positions hold a phone type and the following even position its number;
        ' DrawDisplayPage reads them as pairs at 11+2k and 12+2k.
        mPageColumnDataID(11) = "PPH_Type1"
        mPageColumnDataID(12) = "PEX_PhoneShort1"
        mPageColumnDataID(13) = "PPH_Type2"
        mPageColumnDataID(14) = "PEX_PhoneShort2"
        mPageColumnDataID(15) = "PPH_Type3"
        mPageColumnDataID(16) = "PEX_PhoneShort3"
        mPageColumnDataID(17) = "PPH_Type4"
        mPageColumnDataID(18) = "PEX_PhoneShort4"


        ' Ten IDs are filled so the column editor has choices ready, but only the count set below
        ' is displayed.
        mListColumnDataID(1) = "PEX_NameLF"
        mListColumnDataID(2) = "PNA_Company"
        mListColumnDataID(3) = "PEX_PhoneRev1"
        mListColumnDataID(4) = "PAD_City1"
        mListColumnDataID(5) = "PAD_State1"
        mListColumnDataID(6) = "PAD_Zip1"
        mListColumnDataID(7) = "PEX_PhoneRev2"
        mListColumnDataID(8) = "PEX_PhoneRev3"
        mListColumnDataID(9) = "PEX_PhoneRev4"
        mListColumnDataID(10) = "PEM_Address1"
        ' Only name and company are shown until the user picks more columns.
        mListColumnCount = 2
        mbListColumnsChanged = False
        Call EqualizeSeparators()
        ' Reset with mbListColumnsChanged so that applying defaults alone does not make
        ' SaveColumns write anything.
        mbSeparatorChanged = False
        Call SetSearchResultColumns()
    End Sub
    ''' <summary>
    ''' Fetches the saved list columns and separators in one batched request into fresh lists.
    ''' Returns 0 on success and -101 when the call fails.
    ''' </summary>
    Private Function GetListItems() As Int32
        ' get the columns and separators of the search result display
        Dim lError As Int32
        ' New empty lists each time, so a missing result leaves an empty selection, which
        ' GetColumns then rejects.
        mSRColumnsList = New DorvaZa.ListItems.ListItemsEx
        mSRSeparatorsList = New DorvaZa.ListItems.ListItemsEx

        Dim request = New DorvaZa.ListItems.GetListsRequest
        request.aid = ApiCredentials.gApiAid
        request.sid = ApiCredentials.gApiSid
        request.tzid = TimeZoneInfo.Local.Id
        request.Requests = New List(Of DorvaZa.ListItems.GetListRequest)
        With request.Requests
            ' Both lists are requested for the current user in the same call.
            .Add(New DorvaZa.ListItems.GetListRequest With {
                   .aid = ApiCredentials.gApiAid,
                   .sid = ApiCredentials.gApiSid,
                   .tzid = TimeZoneInfo.Local.Id,
                   .Key = New DorvaZa.ListItems.ListKey With {
                        .UserID = ApiCredentials.gApiUid,
                        .ListType = DorvaZa.ListItems.ListKey.ListType_Enum.SRColumns
                    }
                   })
            .Add(New DorvaZa.ListItems.GetListRequest With {
                   .aid = ApiCredentials.gApiAid,
                   .sid = ApiCredentials.gApiSid,
                   .tzid = TimeZoneInfo.Local.Id,
                   .Key = New DorvaZa.ListItems.ListKey With {
                        .UserID = ApiCredentials.gApiUid,
                        .ListType = DorvaZa.ListItems.ListKey.ListType_Enum.SRSeparators
                    }
                   })
        End With

        Dim session As OaApiClient.ListItems.GetLists = New OaApiClient.ListItems.GetLists(ApiHttpClient.gApiHttpClient)

        lError = 0
        If session.DoAction(request) <> 0 Then
            lError = -101
        Else
            Dim values As DorvaZa.ListItems.GetListsResult = session.ResultObject()
            ' The null-conditional makes the test False when Results is Nothing, so nothing is
            ' filled.
            If values.Results?.Count > 0 Then
                For Each result In values.Results
                    If result.Key IsNot Nothing Then
                        ' Results are matched by list type, not by their order in the response.
                        Select Case result.Key.ListType
                            Case DorvaZa.ListItems.ListKey.ListType_Enum.SRColumns
                                With Me.mSRColumnsList
                                    .UserID = result.Key.UserID
                                    .Selection = result.Selection
                                    ' CleanList runs on the fetched selection before GetColumns
                                    ' reads it.
                                    .CleanList()
                                End With
                            Case DorvaZa.ListItems.ListKey.ListType_Enum.SRSeparators
                                With Me.mSRSeparatorsList
                                    .UserID = result.Key.UserID
                                    .Selection = result.Selection
                                    .CleanList()
                                End With

                        End Select

                    End If
                Next
            End If
        End If
        GetListItems = lError
    End Function

    'New style search functions
    Public Function SearchByEntryIDList(ByVal sEntryIDs As List(Of String), ByVal sDescriptionOfSearch As String, ByVal bDoMsg As Boolean, Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current) As Int32
        ' if lError = 0 then sr(index) has entries that contain this name/address entryid
        '  this is used for the "group with" function
        Dim lError As Int32
        Dim lSRIndex As Int32
        Dim bCursor As Boolean
        On Error Resume Next
        ' Same search pattern as SearchByCriteria, but the slot is filled from a list of entry
        ' IDs.
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            mbIsSearching = True
            If Not System.Windows.Forms.Cursor.Current.Equals(System.Windows.Forms.Cursors.WaitCursor) Then
                bCursor = True
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            End If
            AdjustSRs()
            lSRIndex = mSRIndex(Index)
            With mSearchResult(lSRIndex)
                .LimitSize = LimitSize
                .SearchOn = AccPBSearchResult.SearchOn_Enum.Folder
                ' The scope is cleared, so the result is defined by the ID list rather than by a
                ' folder.
                .FolderScopeID = ""
                .FolderScopeName = ""
                lError = .SearchByEntryIDListApi(sEntryIDs, sDescriptionOfSearch, False)
                If lError <> 0 Then ErrorDescription = .ErrorDescription
            End With
            mlSRActiveEntry(lSRIndex) = 0
            mlSRFirstVisibleEntry(lSRIndex) = 0
            Call RefreshScreen(Index)
            If bCursor Then System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            mbIsSearching = False
        End If
        If bDoMsg AndAlso lError <> 0 Then MAIN1.oaMsgBox(mParentForm, "Unable to Search." & Environment.NewLine & Environment.NewLine & ErrorDescription, "")
        SearchByEntryIDList = lError
    End Function

    ''' <summary>
    ''' Draws the heading and the visible rows of the current result in list view. A valid
    ''' lDisplayIndex inside the window redraws only that row. Also records the checkbox and
    ''' separator pixels used for hit-testing.
    ''' </summary>
    Private Sub DrawDisplayList2(Optional ByVal lDisplayIndex As Int32 = -1)
        'draws the display in current form

        ' lDisplayIndex: the index to be drawn and only this index, -1 = all

        Static mbDrawingDisplayList As Boolean
        Dim sColumnLength As Int32
        Dim sColumnLength1 As Int32
        Dim sRColorsCount As Int32

        On Error GoTo DrawDisplayListError
        ' The Static flag blocks re-entry, for example a redraw triggered while drawing; every
        ' exit path, including the error handler, clears it.
        If mbDrawingDisplayList Then Exit Sub
        mbDrawingDisplayList = True

        ' variables
        Dim i As Int32
        Dim j As Int32
        Dim k As Int32
        Dim lSRIndex As Int32
        Dim lSRCount As Int32
        Dim lDisplayTop As Int32
        Dim lRow As Int32
        ' item text and color data of the lines to draw
        Dim sItemText(0, 0) As String
        Dim sColorData(0, 0) As Int32
        Dim sID() As String = Nothing
        Dim sLastName() As String = Nothing
        Dim sFirstName() As String = Nothing
        Dim sCompany() As String = Nothing
        Dim sErr As String = ""
        Dim sColumnText As String = ""
        Dim lPicWidth As Int32
        Dim lPicHeight As Int32
        Dim sColumnText1 As String = ""
        '  first and last line numbers
        Dim lFirstLine As Int32
        Dim lLastLine As Int32
        Dim lLastLoadedLine As Int32
        Dim lHeadingHeight As Int32
        Dim lColumnLeft As Int32
        Dim lColumnRight As Int32
        Dim lColumnWidth As Int32
        Dim sHeading As String = ""
        Dim lColor As Drawing.Color
        Dim lColor2 As Drawing.Color
        Dim lBorderColor As Drawing.Color
        Dim lColorCode As Int32
        Dim sRColorCode(1) As Int32
        Dim sColumnData() As String = Nothing
        Dim lColorCodes() As Int32 = Nothing

        ' Headings and column fields need the parent's edit field definitions, so nothing is drawn
        ' before they exist.
        If mParentForm.mContactEditFields Is Nothing Then
            mbDrawingDisplayList = False
            Exit Sub
        End If

        ' Only physical slot 0 is tested; when it is missing the others were not created either,
        ' since myNew creates all three together.
        If mSearchResult(0) Is Nothing Then
            mbDrawingDisplayList = False
            Exit Sub
        End If

        lSRIndex = mSRIndex(0)
        lSRCount = mSearchResult(lSRIndex).ContactCount
        ' The window never starts past count minus rows. With 40 entries and 25 rows, a first
        ' entry of 20 becomes 15; with 25 entries or fewer it is 0.
        If lSRCount > mlSRSize Then
            If mlSRFirstVisibleEntry(lSRIndex) > lSRCount - mlSRSize Then
                mlSRFirstVisibleEntry(lSRIndex) = lSRCount - mlSRSize
            End If
        Else
            mlSRFirstVisibleEntry(lSRIndex) = 0
        End If

        ' The active entry is pulled into the window from above or clamped to the last entry; an
        ' empty result gives -1.
        If mlSRActiveEntry(lSRIndex) < mlSRFirstVisibleEntry(lSRIndex) Then
            mlSRActiveEntry(lSRIndex) = mlSRFirstVisibleEntry(lSRIndex)
        ElseIf mlSRActiveEntry(lSRIndex) >= lSRCount Then
            mlSRActiveEntry(lSRIndex) = lSRCount - 1
        End If

        ' An active entry below the window moves the window so the active entry sits on its last
        ' row.
        If mlSRActiveEntry(lSRIndex) >= mlSRFirstVisibleEntry(lSRIndex) + mlSRSize Then
            mlSRFirstVisibleEntry(lSRIndex) = mlSRActiveEntry(lSRIndex) - mlSRSize + 1
            If mlSRFirstVisibleEntry(lSRIndex) < 0 Then mlSRFirstVisibleEntry(lSRIndex) = 0
        End If

        lPicWidth = mPictureBox.Width
        lPicHeight = mPictureBox.Height

        '' default fore back colors
        lColor = mPictureBox.ForeColor
        lColor2 = mPictureBox.BackColor
        lHeadingHeight = mlSRHeadingHeight

        Dim pControlColor As System.Drawing.Color = System.Drawing.SystemColors.Control
        Dim pControlTextColor As System.Drawing.Color = System.Drawing.SystemColors.ControlText
        Dim piDarkColor As System.Drawing.Color = System.Drawing.SystemColors.ControlDark
        Dim piLightColor As System.Drawing.Color = System.Drawing.SystemColors.ControlLightLight
        Dim piMarginColor As System.Drawing.Color = System.Drawing.SystemColors.ControlDark
        Dim piLeftTextColor As System.Drawing.Color = System.Drawing.SystemColors.WindowText
        Dim piHighLightText As System.Drawing.Color = System.Drawing.SystemColors.HighlightText
        Dim piWindowsButtonFace As System.Drawing.Color = System.Drawing.SystemColors.ControlText
        Dim piWindowsHighlight As System.Drawing.Color = System.Drawing.SystemColors.Highlight
        Dim piWindowsButtonFace2 As System.Drawing.Color = System.Drawing.SystemColors.Control

        'whether window has focus controls color of active item
        Dim bFocus As Boolean

        ' folder marker, checkbox and highlight positions
        Dim lMarkerX1 As Int32 = 2
        ' Marker geometry from the row height. With 15 px rows, X2 = 2+15-5 = 12, which is made
        ' odd as 13 so the marker splits into equal halves at mid (2+13-1)\2 = 7.
        Dim lMarkerX2 As Int32 = lMarkerX1 + mlSRStringHeight - 5
        If lMarkerX2 Mod 2 = 0 Then lMarkerX2 += 1
        Dim lMarkerMid As Int32 = (lMarkerX1 + lMarkerX2 - 1) \ 2
        Dim lMarkerY1 As Int32
        Dim lMarkerY2 As Int32
        ' The checkbox follows the marker; with 15 px rows it spans x 15..25, the highlight starts
        ' at 28 and the first column at 30.
        Dim cbX1 As Int32 = lMarkerX2 + 2
        Dim cbX2 As Int32 = cbX1 + mlSRStringHeight - 5
        mlCheckBoxX1 = cbX1
        mlCheckBoxX2 = cbX2
        Dim cbY1 As Int32
        Dim cbY2 As Int32
        Dim cbSize As Int32 = cbX2 - cbX1
        Dim lX1 As Int32
        Dim lX2 As Int32
        Dim sY1 As Int32
        Dim sY2 As Int32
        Dim lHighlightX As Int32 = cbX2 + 3
        lX1 = 1
        lX2 = lPicWidth - 2

        'set up column positions
        Dim pColumnBorders(mListColumnCount) As Int32
        ' Usable text width per column, 2 px less than the space between borders.
        Dim pColumnText(mListColumnCount) As Int32
        pColumnBorders(0) = cbX2 + 5
        Dim bIsSortedByLastName As Boolean
        Dim lRowCount As Int32
        Dim oSearchResult As AccPBSearchResult
        For k = 1 To mListColumnCount - 1
            ' Borders from thousandths: an 800 px panel with separator 500 puts the second column
            ' at 400.
            pColumnBorders(k) = lPicWidth * mlSeparatorInPercent(k) \ 1000
        Next k
        For k = 0 To mListColumnCount - 2
            ' Continuing that example, the first column gets 400-30-2 = 368 px of text and, below,
            ' the last column gets 800-2-400 = 398.
            pColumnText(k) = pColumnBorders(k + 1) - pColumnBorders(k) - 2
        Next k
        pColumnText(mListColumnCount - 1) = lPicWidth - 2 - pColumnBorders(mListColumnCount - 1)

        ' Full draws happen for -1 and for any index outside the visible window, so a partial
        ' request never draws off screen.
        If lDisplayIndex < 0 OrElse lDisplayIndex < mlSRFirstVisibleEntry(lSRIndex) OrElse lDisplayIndex >= mlSRFirstVisibleEntry(lSRIndex) + mlSRSize Then
            ' draw all visible lines
            lFirstLine = mlSRFirstVisibleEntry(lSRIndex)
            lLastLine = lSRCount - 1
            If lLastLine - lFirstLine + 1 > mlSRSize Then
                lLastLine = lFirstLine + mlSRSize - 1
            End If
            ' One row beyond the last visible one is loaded as well, clamped to the last entry.
            lLastLoadedLine = lLastLine + 1
            If lLastLoadedLine > lSRCount - 1 Then
                lLastLoadedLine = lSRCount - 1
            End If
            lDisplayTop = lHeadingHeight + 1
        Else
            ' draw only the requested line
            lFirstLine = lDisplayIndex
            lLastLine = lDisplayIndex
            lLastLoadedLine = lDisplayIndex
            ' Single-row y: heading plus 1 plus the row offset; with an 18 px heading and 15 px
            ' rows, the third visible row (offset 2) starts at 18+1+30 = 49.
            lDisplayTop = lHeadingHeight + 1 + mlSRStringHeight * (lDisplayIndex - mlSRFirstVisibleEntry(lSRIndex))
        End If

        For i = 1 To mListColumnCount - 1
            ' Separator hit positions are stored 1 px left of each border, where the grey line is
            ' drawn.
            mlSeparatorInPixels(i) = pColumnBorders(i) - 1
        Next i
        ' Focus decides whether the active row uses the selection highlight or the button-face
        ' colors.
        bFocus = mPictureBox.Focused
        lColor = pControlTextColor

        'draw the labels first
        For k = 0 To mListColumnCount - 1
            ' The first heading cell starts at x 0 so it also covers the marker and checkbox area,
            ' and the last one runs to the panel edge.
            If k = 0 Then
                lColumnLeft = 0
                lColumnRight = pColumnBorders(1)
            ElseIf k = mListColumnCount - 1 Then
                lColumnLeft = pColumnBorders(k)
                lColumnRight = lPicWidth
            Else
                lColumnLeft = pColumnBorders(k)
                lColumnRight = pColumnBorders(k + 1)
            End If
            GDIPictureBox.DrawLine(mPictureBox, lColumnLeft, 0, lColumnRight - 1, 0, piLightColor)
            GDIPictureBox.DrawLine(mPictureBox, lColumnLeft, 0, lColumnLeft, lHeadingHeight - 1, piLightColor)
            GDIPictureBox.DrawLine(mPictureBox, lColumnRight - 2, 1, lColumnRight - 2, lHeadingHeight - 1, piDarkColor)
            GDIPictureBox.DrawLine(mPictureBox, lColumnLeft + 1, lHeadingHeight - 2, lColumnRight - 1, lHeadingHeight - 2, piDarkColor)
            GDIPictureBox.DrawLine(mPictureBox, lColumnRight - 1, 0, lColumnRight - 1, lHeadingHeight, piMarginColor)
            GDIPictureBox.DrawLine(mPictureBox, lColumnLeft, lHeadingHeight - 1, lColumnRight, lHeadingHeight - 1, piMarginColor)
            GDIPictureBox.DrawRectFilled(mPictureBox, lColumnLeft + 1, 1, lColumnRight - 3, lHeadingHeight - 3, pControlColor)
            If k = 0 Then
                ' The first column's heading text is placed 3 px before its border, then offset by
                ' 3 when printed.
                lColumnLeft = pColumnBorders(0) - 3
            End If
            ' The heading text comes from the result's own column list, which
            ' SetSearchResultColumns keeps in the same order as mListColumnDataID.
            sHeading = AccPBFieldName.GetFieldName(Me.mSearchResult(lSRIndex).GetColumn(k + 1), mParentForm.mContactEditFields, mParentForm.CategoryCacheNet, AccPBFieldName.FieldNameType_Enum.SR).Trim
            Call GDIPictureBox.StringSize(mPictureBox, sHeading, sColumnLength, sColumnLength1)
            ' The heading is shortened one character at a time, re-trimming each time, until it
            ' fits 6 px inside the cell.
            Do While sHeading.Length > 0 AndAlso sColumnLength > lColumnRight - lColumnLeft - 6
                sHeading = sHeading.Substring(0, sHeading.Length - 1).Trim
                Call GDIPictureBox.StringSize(mPictureBox, sHeading, sColumnLength, sColumnLength1)
            Loop
            Call GDIPictureBox.PrintStringColor(mPictureBox, sHeading, lColumnLeft + 3, 2, lColor)
        Next k

        ' Left, right and bottom frame lines are drawn before the empty-result check so they
        ' appear in both cases.
        GDIPictureBox.DrawLine(mPictureBox, 0, lHeadingHeight, 0, lPicHeight, piMarginColor)
        GDIPictureBox.DrawLine(mPictureBox, lPicWidth - 1, lHeadingHeight, lPicWidth - 1, lPicHeight, piMarginColor)
        GDIPictureBox.DrawLine(mPictureBox, 0, lPicHeight - 1, lPicWidth, lPicHeight - 1, piMarginColor)

        ' An empty result just clears the area under the heading.
        If lSRCount = 0 Then
            Call GDIPictureBox.DrawRectFilled(mPictureBox, 1, lHeadingHeight, lPicWidth - 2, lPicHeight - 2, lColor2)
            mbDrawingDisplayList = False
            Exit Sub
        End If

        oSearchResult = Me.mSearchResult(lSRIndex)

        If lLastLine >= lFirstLine AndAlso mListColumnCount >= 0 Then
            ' names only can be taken from the search result, other columns must be loaded
            bIsSortedByLastName = False
            For i = 1 To mListColumnCount
                Dim sColName As String = mListColumnDataID(i)
                ' Name-type columns can be filled from the names the result already holds; any
                ' other column sets bIsSortedByLastName, which switches to fetching column data
                ' from the server.
                If sColName = "PNA_First" OrElse sColName = "PNA_Last" OrElse sColName = "PNA_Company" OrElse sColName = "PEX_NameLF" Then Continue For
                bIsSortedByLastName = True
                Exit For
            Next

            ' lRowCount is the last row index, so the arrays hold one more row than its value.
            lRowCount = lLastLoadedLine - lFirstLine

            ReDim sItemText(lRowCount, mListColumnCount)
            ReDim sColorData(lRowCount, mColorCountMax)
            For i = 0 To lRowCount
                For j = 0 To mListColumnCount
                    sItemText(i, j) = ""
                Next j
                For j = 0 To mColorCountMax
                    sColorData(i, j) = 0
                Next j
            Next i

            If bIsSortedByLastName Then
                ' Only IDs are needed when column data will be fetched; otherwise names come back
                ' with the IDs.
                oSearchResult.GetEntryIDs(lFirstLine, lLastLoadedLine, sID)
            Else
                oSearchResult.GetEntryIDsAndNames(lFirstLine, lLastLoadedLine, sID, sLastName, sFirstName, sCompany)
            End If
            ' Folder color data is loaded for the visible rows; the loaded-row count, including
            ' the extra row, is passed as well.
            Call oSearchResult.LoadColorDataByEntryIDsApi(sID, lLastLine - lFirstLine + 1, FolderCacheKeyFoldersEx.GetUserFolderIDs(mParentForm.mFolderCacheNet), FolderCacheKeyFoldersEx.GetCompanyFolderIDs(mParentForm.mFolderCacheNet), lLastLoadedLine - lFirstLine + 1)

            If bIsSortedByLastName Then
                ' Missing column data is fetched into the result's cache first, and each row is
                ' then read from that cache.
                Call GetColumnDataForListViewApi(oSearchResult, sID, lFirstLine, lLastLoadedLine)
                For i = lFirstLine To lLastLoadedLine
                    lRow = i - lFirstLine
                    Dim sEntryID As String = sID(lRow)
                    Call oSearchResult.GetCachedColumnDataByEntryIDNet(sID(lRow), sColumnData)
                    ' The extra loaded row is fetched but not copied, since it is not drawn.
                    If i <= lLastLine Then
                        For j = 0 To mListColumnCount
                            ' Position 0 of each row is the entry ID and positions 1..count are
                            ' the columns.
                            sItemText(lRow, j) = sColumnData(j)
                        Next j
                    End If
                Next i
            Else
                ' Rows are built locally from names; columns other than the four name fields are
                ' left blank.
                For i = lFirstLine To lLastLine
                    lRow = i - lFirstLine
                    sColumnData = New String(mListColumnCount) {}
                    sColumnData(0) = sID(lRow)
                    For j = 1 To mListColumnCount
                        Select Case mListColumnDataID(j)
                            Case "PNA_First" : sColumnData(j) = sFirstName(lRow)
                            Case "PNA_Last" : sColumnData(j) = sLastName(lRow)
                            Case "PNA_Company" : sColumnData(j) = sCompany(lRow)
                            Case "PEX_NameLF"
                                sColumnText = sLastName(lRow)
                                ' PEX_NameLF gives "Last, First", or whichever of the two is
                                ' present alone.
                                If sColumnText.Length > 0 Then
                                    If sFirstName(lRow).Length > 0 Then
                                        sColumnText = sColumnText & ", " & sFirstName(lRow)
                                    End If
                                Else
                                    sColumnText = sFirstName(lRow)
                                End If
                                sColumnData(j) = sColumnText

                            Case Else
                                sColumnData(j) = ""
                        End Select
                    Next j
                    For j = 0 To mListColumnCount
                        sItemText(lRow, j) = sColumnData(j)
                    Next j
                Next i
            End If
            For i = lFirstLine To lLastLine
                lRow = i - lFirstLine
                oSearchResult.GetColorDataByEntryIDNew(sID(lRow), lColorCodes, sRColorsCount)
                ' At most mColorCountMax codes are copied per row; the rest stay 0.
                If sRColorsCount > mColorCountMax Then
                    sRColorsCount = mColorCountMax
                End If
                For j = 0 To sRColorsCount - 1
                    sColorData(lRow, j) = lColorCodes(j)
                Next j
            Next i
        End If
        ' display data
        For i = lFirstLine To lLastLine

            ' draw background for this line
            sY1 = lDisplayTop - 1
            ' Row band spans one row height starting 1 px above the text baseline position.
            sY2 = sY1 + mlSRStringHeight - 1
            If mlSRActiveEntry(lSRIndex) = i Then
                ' The marker and checkbox strip keeps the back color and only the area from
                ' lHighlightX rightwards is highlighted, so the markers stay visible on the active
                ' row.
                Call GDIPictureBox.DrawRectFilled(mPictureBox, lX1, sY1, lHighlightX - 1, sY2, lColor2)
                If bFocus Then
                    Call GDIPictureBox.DrawRectFilled(mPictureBox, lHighlightX, sY1, lX2, sY2, piWindowsHighlight)
                    lColor = piHighLightText
                Else
                    Call GDIPictureBox.DrawRectFilled(mPictureBox, lHighlightX, sY1, lX2, sY2, piWindowsButtonFace2)
                    lColor = piWindowsButtonFace
                End If
            Else
                ' Inactive rows get the plain back color across the full width.
                Call GDIPictureBox.DrawRectFilled(mPictureBox, lX1, sY1, lX2, sY2, lColor2)
                lColor = piLeftTextColor
            End If

            'draw marker for folder
            lBorderColor = piDarkColor
            ' A first color code of 0 means the row has no folder marker.
            lColorCode = sColorData(i - lFirstLine, 0)
            If lColorCode <> 0 Then
                For k = 0 To 1
                    lColorCode = sColorData(i - lFirstLine, k)
                    Select Case lColorCode
                        ' Only codes 1 and 2 are mapped to marker colors; any other code stops the
                        ' loop and leaves that half empty.
                        Case 1 : sRColorCode(k) = &H20C0
                        Case 2 : sRColorCode(k) = &HC00000
                        Case Else
                            ' if there are more colors, just show first two.
                            sRColorCode(k) = 0
                            Exit For
                    End Select
                Next k
                If sRColorCode(0) <> 0 Then
                    lMarkerY1 = sY1 + 2
                    lMarkerY2 = sY2 - 2
                    For k = 0 To 1
                        ' The color for code 2 fills the left half of the marker and the color for
                        ' code 1 the right half, so a row with both shows two halves.
                        If sRColorCode(k) = &HC00000 Then
                            Call GDIPictureBox.DrawRectFilled(mPictureBox, lMarkerX1, lMarkerY1, lMarkerMid, lMarkerY2, sRColorCode(k), True)
                        ElseIf sRColorCode(k) = &H20C0 Then
                            Call GDIPictureBox.DrawRectFilled(mPictureBox, lMarkerMid + 1, lMarkerY1, lMarkerX2, lMarkerY2, sRColorCode(k), True)
                        End If
                    Next k
                End If
            End If

            ' draw checkbox
            cbY1 = lDisplayTop + 1
            ' The checkbox is square, with the side cbSize, placed 1 px below the row top.
            cbY2 = cbY1 + cbSize
            GDIPictureBox.DrawRectNoFill(mPictureBox, cbX1, cbY1, cbX2, cbY2, lBorderColor)
            ' Check state is looked up by the entry ID kept in position 0; a checked box gets an X
            ' of two diagonals.
            If mSearchResult(lSRIndex).IsCheckedByEntryID(sItemText(i - lFirstLine, 0)) Then
                GDIPictureBox.DrawLine(mPictureBox, cbX1, cbY1, cbX2, cbY2, lBorderColor)
                GDIPictureBox.DrawLine(mPictureBox, cbX1, cbY2, cbX2, cbY1, lBorderColor)
            End If
            For k = 0 To mListColumnCount - 1
                sColumnText1 = sItemText(i - lFirstLine, k + 1).Trim
                If sColumnText1.Length > 0 Then
                    ' Text starts 2 px right of the column border and is limited to the column
                    ' width less 2.
                    lColumnLeft = pColumnBorders(k) + 2
                    lColumnWidth = pColumnText(k) - 2
                    Call GDIPictureBox.StringSize(mPictureBox, sColumnText1, sColumnLength, sColumnLength1)
                    ' Cell text is cut one character at a time, re-trimming each time, until it
                    ' fits.
                    Do While sColumnLength > lColumnWidth AndAlso sColumnText1.Length > 0
                        sColumnText1 = sColumnText1.Substring(0, sColumnText1.Length - 1).Trim
                        Call GDIPictureBox.StringSize(mPictureBox, sColumnText1, sColumnLength, sColumnLength1)
                    Loop
                    Call GDIPictureBox.PrintStringColor(mPictureBox, sColumnText1, lColumnLeft, lDisplayTop, lColor)
                End If
            Next k
            lDisplayTop = lDisplayTop + mlSRStringHeight
        Next i
        ' clear the rest of the display
        If lDisplayIndex < 0 Then
            ' The area below the last row is cleared only for lDisplayIndex -1; an out-of-window
            ' index draws all rows but skips this.
            GDIPictureBox.DrawRectFilled(mPictureBox, 1, lDisplayTop - 1, lPicWidth - 2, mPictureBox.Height - 2, lColor2)
        End If

        ' draw vertical lines between columns
        For i = 1 To mListColumnCount - 1
            ' Separators are drawn last so row backgrounds do not cover them.
            Call GDIPictureBox.DrawLine(mPictureBox, mlSeparatorInPixels(i), lHeadingHeight, mlSeparatorInPixels(i), lPicHeight - 1, Drawing.SystemColors.GrayText)
        Next i
        mbDrawingDisplayList = False
        Exit Sub


' Shared error exit for drawing and for exceptions thrown by GetColumnDataForListViewApi.
DrawDisplayListError:
        sErr = Err.Description

        ' this code should not enable reentry at all
        If mParentForm.Visible Then
            ' don't log errors that occur while form is being created

            ' ignore this particular error because it occurs randomly
            ' it is caused by the picture box getting disposed
            On Error Resume Next
            ' When the form is visible, errors are shown except null-reference ones; then the
            ' re-entry flag is cleared.
            If sErr IsNot Nothing AndAlso Not sErr.StartsWith("Object reference not set to an instance", StringComparison.OrdinalIgnoreCase) Then
                MAIN1.oaMsgBox(mParentForm, "Error drawing list." & Environment.NewLine & Environment.NewLine & sErr, "")
            End If
        Else
            ' While the form is not visible, execution resumes after the failing statement and
            ' drawing continues.
            Resume Next
        End If
        mbDrawingDisplayList = False
    End Sub


    ''' <summary>
    ''' Fetches column data for the entries from i1 to i2max whose cache entry is not valid and adds
    ''' it to the result's cache. sEntryIDs is 0-based relative to i1; failures are thrown to the
    ''' caller.
    ''' </summary>
    Private Sub GetColumnDataForListViewApi(ByVal sr As AccPBSearchResult, ByVal sEntryIDs() As String, ByVal i1 As Int32, ByVal i2max As Int32)
        Dim columnCount As Int32
        Dim iEntryIDs As New List(Of String)
        For i = i1 To i2max
            Dim id = sEntryIDs(i - i1)
            ' Only entries without a valid cached row are requested, so scrolling back over loaded
            ' rows makes no server call.
            If sr.ColumnDatas.IsKeyValid(id) = False Then
                iEntryIDs.Add(id)
            End If
        Next
        If iEntryIDs.Count > 0 Then
            Dim Request As DorvaZa.ContactData.GetListRequest = New DorvaZa.ContactData.GetListRequest()
            Request.aid = ApiCredentials.gApiAid
            Request.sid = ApiCredentials.gApiSid
            Request.tzid = TimeZoneInfo.Local.Id
            Request.EntryIDs = iEntryIDs
            columnCount = sr.ColumnCount
            Dim fields As List(Of DorvaZa.ContactData.FieldItem)
            fields = New List(Of DorvaZa.ContactData.FieldItem)
            For i = 1 To columnCount
                ' FieldOrder is the result's 1-based column index minus 1, so fields are requested
                ' in the order the list shows them.
                fields.Add(New DorvaZa.ContactData.FieldItem With {.FieldID = sr.ColumnFieldID(i), .FieldOrder = sr.ColumnIndex(i) - 1})
            Next
            Request.Fields = fields
            Dim Session As OaApiClient.ContactData.GetList = New OaApiClient.ContactData.GetList(ApiHttpClient.gApiHttpClient)
            If Session.DoAction(Request) <> 0 Then
                ' Throwing hands the failure to DrawDisplayList2's On Error handler.
                Throw New System.Exception(Session.HttpError.Message)
            End If
            Dim Values As DorvaZa.ContactData.GetListResult = Session.ResultObject()
            If Values.PermissionDenied Then
                Throw New System.Exception("Permission Denied")
            End If
            If Values.Contacts?.Count > 0 Then
                For Each item In Values.Contacts
                    Dim msg As String = Nothing
                    If item.ContactNotFound Then
                        msg = "Contact not found"
                    ElseIf item.IsDeleted Then
                        msg = "Deleted contact"
                    ElseIf item.ContactAccessDenied Then
                        msg = "Contact access denied"
                    End If

                    ' Unavailable contacts still get a full row: the ID, a status text in the
                    ' first column and blanks for the rest, so they can be drawn and cached.
                    If msg IsNot Nothing Then
                        item.Values = New List(Of String)
                        item.Values.Add(item.EntryID)
                        item.Values.Add(msg)
                        For i = 2 To columnCount
                            item.Values.Add("")
                        Next
                    Else
                        ' The entry ID is inserted at position 0 and the row is padded to
                        ' columnCount+1 values. With 3 columns and 2 returned values, the insert
                        ' gives 3 and one blank is added to make 4.
                        item.Values.Insert(0, item.EntryID)
                        Dim x = item.Values.Count
                        For i = x To columnCount
                            item.Values.Add("")
                        Next
                    End If

                    Dim a As New AccPBColumnData
                    a.EntryID = item.EntryID
                    a.SetColumnData(item.Values.ToArray(), columnCount)

                    ' The row is added to the cache that GetCachedColumnDataByEntryIDNet reads in
                    ' DrawDisplayList2.
                    sr.ColumnDatas.AddFast(a)
                Next
            End If
        End If


    End Sub


    ''' <summary>
    ''' Draws one page of the current result as cards in two sections: entries run down the left
    ''' section, then down the right. Fills the page arrows and the page selector, whose positions
    ''' MoveToPoint later hit-tests. A non-negative lDisplayIndex redraws only that card.
    ''' </summary>
    Private Sub DrawDisplayPage(Optional ByVal lDisplayIndex As Int32 = -1)

        ' draws the page display in current form
        ' lDisplayIndex: the index to be drawn and only this index, -1 = all

        Static mbDrawingDisplayPage As Boolean
        Dim iPageStringWidth As Int32
        Dim iPageStringHeight As Int32
        Dim lCellWidth As Int32
        On Error GoTo DrawDisplayPage_Error
        ' The Static flag blocks re-entry; the error handler clears it only when the form is
        ' visible.
        If mbDrawingDisplayPage Then Exit Sub
        mbDrawingDisplayPage = True

        ' variables
        Dim i As Int32
        Dim j As Int32
        Dim k As Int32
        Dim sColumnText As String = ""

        ' page layout variables
        Dim sLeftX1 As Int32
        Dim sLeftX2 As Int32
        Dim sRightX1 As Int32
        Dim sRightX2 As Int32
        Dim iTopY As Int32
        Dim iBottomY As Int32
        Dim lFirstVisibleEntry As Int32
        Dim lLastVisibleEntry As Int32
        Dim lEntryIndex As Int32
        Dim lTextY As Int32
        Dim lColor2Width As Int32
        Dim lColor3Width As Int32
        Dim lSectionLeft As Int32
        Dim lSectionRight As Int32
        Dim lPageX As Int32
        Dim lPageY As Int32
        Dim lDisplayHalfSize As Int32
        Dim lSRIndex As Int32
        Dim lEntryNum As Int32
        Dim lSRCount As Int32

        'Array to hold page data
        Dim sColumnData() As String = Nothing
        Dim sPageData(0, 0) As String
        Dim sID() As String = Nothing

        ' colors
        Dim fore1 As Drawing.Color = mPictureBox.ForeColor
        Dim piMarginFillColor As Drawing.Color = System.Drawing.SystemColors.ButtonShadow
        Dim piOuterLineColor As Drawing.Color = System.Drawing.SystemColors.ButtonShadow
        Dim piWindowsBorder As Drawing.Color = System.Drawing.SystemColors.WindowFrame
        Dim piMarginColor As Drawing.Color = System.Drawing.SystemColors.WindowFrame
        Dim piDarkColor As Drawing.Color = System.Drawing.SystemColors.ButtonFace
        Dim pPageLabelBackColor As Drawing.Color = System.Drawing.SystemColors.ButtonFace
        Dim pLabelTextColor As Drawing.Color = System.Drawing.SystemColors.ControlText
        Dim piCheckIconColor As Drawing.Color = System.Drawing.SystemColors.ButtonShadow
        Dim piWhiteColor As Drawing.Color = System.Drawing.SystemColors.Window
        Dim piSepBackColor As Drawing.Color = System.Drawing.SystemColors.ButtonHighlight
        ' When the highlight color equals the window color, button face is used instead so the
        ' phone type column stays distinct.
        If System.Drawing.SystemColors.ButtonHighlight.ToArgb = System.Drawing.SystemColors.Window.ToArgb Then
            piSepBackColor = System.Drawing.SystemColors.ButtonFace
        End If
        Dim piBlackColor As Drawing.Color = System.Drawing.SystemColors.WindowText
        Dim piEntryLineColor As Drawing.Color = System.Drawing.SystemColors.ButtonShadow
        Dim piActiveColor As Drawing.Color = System.Drawing.SystemColors.ButtonShadow
        Dim piArrowLightColor As Drawing.Color = piMarginColor
        Dim piArrowDarkColor As Drawing.Color = piDarkColor
        Dim piCheckBoxColor As Drawing.Color = System.Drawing.SystemColors.ButtonShadow
        Dim piSelectorBackColor As Drawing.Color = System.Drawing.SystemColors.ButtonFace
        Dim piSelectorBorderColor As Drawing.Color = System.Drawing.SystemColors.WindowFrame
        Dim pTextColor As Drawing.Color = System.Drawing.SystemColors.ControlText

        Dim iColumnX1(,) As Int32
        Dim iColumnWidth(,) As Int32
        Dim iTextX(,) As Int32
        Dim iEntryY() As Int32
        '   line size
        Dim iLineSizeY As Int32
        Dim iLineSizeX As Int32
        Dim lCheckBoxSize As Int32
        Dim dataRows As Int32
        Dim dataColumns As Int32
        '   text, phone type and phone number data in arrays
        Dim sTextS(,) As String
        Dim sPageAddressS(,) As String
        Dim sPageEmailS(,) As String
        Dim lTotalPages As Int32
        Dim lCurrentPage As Int32
        Dim lDigitCount As Int32
        Dim lPageSelectionTargetSize As Int32
        Dim lPageSelectorSeparation As Int32

        ' set search result index
        lSRIndex = mSRIndex(0)

        ' get count of contacts
        lSRCount = mSearchResult(lSRIndex).ContactCount

        ' check variables
        If mlSRActiveEntry(lSRIndex) < 0 Then
            ' The active entry is clamped into the result; an empty result gives -1.
            mlSRActiveEntry(lSRIndex) = 0
        ElseIf mlSRActiveEntry(lSRIndex) >= lSRCount Then
            mlSRActiveEntry(lSRIndex) = lSRCount - 1
        End If
        If lSRCount > mlSRPageSize Then
            ' The page always starts on a page boundary that contains the active entry; active 17
            ' at 12 per page gives 12.
            mlSRFirstVisibleEntry(lSRIndex) = (mlSRActiveEntry(lSRIndex) \ mlSRPageSize) * mlSRPageSize
        Else
            mlSRFirstVisibleEntry(lSRIndex) = 0
        End If

        ' Rows per section; the arrays below are sized from it.
        lDisplayHalfSize = mlSRPageSize \ 2
        ReDim iColumnX1(1, 2)
        ReDim iColumnWidth(1, 2)
        ReDim iTextX(1, 2)
        ReDim iEntryY(lDisplayHalfSize - 1)

        '   line size
        iLineSizeY = mPictureBox.ClientRectangle.Height
        iLineSizeX = mPictureBox.ClientRectangle.Width

        ' section margin x's
        sLeftX1 = SRP_LEFTMARGIN
        ' Section x ranges. For a 600 px panel: left 14..295, right 301..586.
        sLeftX2 = ((iLineSizeX - SRP_CENTERWIDTH - 2) \ 2) - 1
        sRightX1 = sLeftX2 + SRP_CENTERWIDTH
        sRightX2 = iLineSizeX - SRP_LEFTMARGIN
        iTopY = SRP_TOPMARGIN
        ' Bottom of the card area; with a 14 px label strip and six 58 px rows it is 10+14+348 =
        ' 372.
        iBottomY = SRP_TOPMARGIN + mlSRPageHeadingHeight + lDisplayHalfSize * mlSRPageCellHeight
        lCheckBoxSize = miSRPageCheckBoxWidth

        ' column positions of both sections
        For j = 0 To 1
            If j = 0 Then
                lSectionLeft = sLeftX1
                lSectionRight = sLeftX2
            Else
                lSectionLeft = sRightX1
                lSectionRight = sRightX2
            End If
            iColumnX1(j, 0) = lSectionLeft + 1
            ' The name and address column takes 55% of the section; the left section above gets
            ' 14+281*0.55 rounded to 169.
            iColumnX1(j, 1) = CInt(lSectionLeft + (lSectionRight - lSectionLeft) * 0.55)
            Call GDIPictureBox.StringSize(mPictureBox, "XXXX", iPageStringWidth, iPageStringHeight)
            ' The phone type column is as wide as "XXXX" plus 4, and the phone number column takes
            ' the rest.
            iColumnX1(j, 2) = iColumnX1(j, 1) + iPageStringWidth + 4
            iColumnWidth(j, 0) = iColumnX1(j, 1) - iColumnX1(j, 0)
            iColumnWidth(j, 1) = iColumnX1(j, 2) - iColumnX1(j, 1)
            iColumnWidth(j, 2) = lSectionRight - iColumnX1(j, 2)
            ' Name text is placed right of the checkbox.
            iTextX(j, 0) = iColumnX1(j, 0) + 2 + lCheckBoxSize
            iTextX(j, 1) = iColumnX1(j, 1) + 2
            iTextX(j, 2) = iColumnX1(j, 2) + 2
        Next j
        ' Card rows start below the label strip and are mlSRPageCellHeight apart.
        iEntryY(0) = iTopY + mlSRPageHeadingHeight
        For i = 1 To lDisplayHalfSize - 1
            iEntryY(i) = iEntryY(i - 1) + mlSRPageCellHeight
        Next i

        For j = 0 To 1
            For i = 0 To 2
                ' Widths are clamped at 0 for very narrow panels so the fills below do not get
                ' negative sizes.
                If iColumnWidth(j, i) < 0 Then iColumnWidth(j, i) = 0
            Next i
        Next j

        ' Frame, margins, label strip and row lines are drawn only for a full redraw.
        If lDisplayIndex < 0 Then
            '   draw background and margins
            Call GDIPictureBox.DrawLine(mPictureBox, 0, 0, 0, iLineSizeY, piOuterLineColor)
            Call GDIPictureBox.DrawLine(mPictureBox, 0, 0, iLineSizeX, 0, piOuterLineColor)
            Call GDIPictureBox.DrawLine(mPictureBox, 1, 1, 1, iLineSizeY, piWindowsBorder)
            Call GDIPictureBox.DrawLine(mPictureBox, 1, 1, iLineSizeX, 1, piWindowsBorder)
            Call GDIPictureBox.DrawRectFilled(mPictureBox, 2, 2, sLeftX1 - 1, iLineSizeY, piMarginFillColor)
            Call GDIPictureBox.DrawRectFilled(mPictureBox, 2, 2, iLineSizeX, iTopY - 1, piMarginFillColor)
            Call GDIPictureBox.DrawRectFilled(mPictureBox, sRightX2 + 1, 2, iLineSizeX, iLineSizeY, piMarginFillColor)
            Call GDIPictureBox.DrawRectFilled(mPictureBox, 2, iBottomY + 1, iLineSizeX, iLineSizeY, piMarginFillColor)
            Call GDIPictureBox.DrawRectFilled(mPictureBox, sLeftX2 + 1, iTopY, sRightX1 - 1, iBottomY, piMarginFillColor)

            Call GDIPictureBox.DrawLine(mPictureBox, sLeftX1, iTopY, sLeftX1, iBottomY, piMarginColor)
            Call GDIPictureBox.DrawLine(mPictureBox, sLeftX1, iTopY, sLeftX2, iTopY, piMarginColor)
            Call GDIPictureBox.DrawLine(mPictureBox, sRightX1, iTopY, sRightX1, iBottomY, piMarginColor)
            Call GDIPictureBox.DrawLine(mPictureBox, sRightX1, iTopY, sRightX2, iTopY, piMarginColor)
            Call GDIPictureBox.DrawLine(mPictureBox, sLeftX2, iTopY, sLeftX2, iBottomY, piDarkColor)
            Call GDIPictureBox.DrawLine(mPictureBox, sLeftX1, iBottomY, sLeftX2 + 1, iBottomY, piDarkColor)
            Call GDIPictureBox.DrawLine(mPictureBox, sRightX2, iTopY, sRightX2, iBottomY, piDarkColor)
            Call GDIPictureBox.DrawLine(mPictureBox, sRightX1, iBottomY, sRightX2 + 1, iBottomY, piDarkColor)
            Call GDIPictureBox.DrawRectFilled(mPictureBox, sLeftX1 + 1, iTopY + 1, sLeftX2 - 1, iEntryY(0) - 1, pPageLabelBackColor)
            Call GDIPictureBox.DrawRectFilled(mPictureBox, sRightX1 + 1, iTopY + 1, sRightX2 - 1, iEntryY(0) - 1, pPageLabelBackColor)
            For i = 0 To lDisplayHalfSize - 1
                Call GDIPictureBox.DrawLine(mPictureBox, sLeftX1 + 1, iEntryY(i), sLeftX2, iEntryY(i), piEntryLineColor)
                Call GDIPictureBox.DrawLine(mPictureBox, sRightX1 + 1, iEntryY(i), sRightX2, iEntryY(i), piEntryLineColor)
            Next i

            '   page labels
            fore1 = pLabelTextColor
            ' Both sections get the same label.
            Call GDIPictureBox.PrintStringColor(mPictureBox, "NAME/ADDRESS", sLeftX1 + 2, iTopY + 1, pLabelTextColor)
            Call GDIPictureBox.PrintStringColor(mPictureBox, "NAME/ADDRESS", sRightX1 + 2, iTopY + 1, pLabelTextColor)

            '   draw phone icons
            Dim iScreenX As Int32
            Dim iScreenY As Int32
            ' A small phone icon is drawn line by line in the label strip of each section, 8 px
            ' into the phone type column.
            For i = 0 To 1
                iScreenY = iTopY + 3
                iScreenX = iTextX(i, 1) + 8
                Call GDIPictureBox.DrawLine(mPictureBox, iScreenX + 1, iScreenY, iScreenX + 9, iScreenY, piCheckIconColor)
                iScreenY = iScreenY + 1
                Call GDIPictureBox.DrawLine(mPictureBox, iScreenX, iScreenY, iScreenX + 3, iScreenY, piCheckIconColor)
                Call GDIPictureBox.DrawLine(mPictureBox, iScreenX + 7, iScreenY, iScreenX + 10, iScreenY, piCheckIconColor)
                iScreenY = iScreenY + 1
                Call GDIPictureBox.DrawLine(mPictureBox, iScreenX, iScreenY, iScreenX + 2, iScreenY, piCheckIconColor)
                Call GDIPictureBox.DrawLine(mPictureBox, iScreenX + 4, iScreenY, iScreenX + 6, iScreenY, piCheckIconColor)
                Call GDIPictureBox.DrawLine(mPictureBox, iScreenX + 8, iScreenY, iScreenX + 10, iScreenY, piCheckIconColor)
                iScreenY = iScreenY + 1
                Call GDIPictureBox.DrawLine(mPictureBox, iScreenX + 3, iScreenY, iScreenX + 7, iScreenY, piCheckIconColor)
                iScreenY = iScreenY + 1
                Call GDIPictureBox.DrawLine(mPictureBox, iScreenX + 3, iScreenY, iScreenX + 7, iScreenY, piCheckIconColor)
                iScreenY = iScreenY + 1
                Call GDIPictureBox.DrawLine(mPictureBox, iScreenX + 4, iScreenY, iScreenX + 6, iScreenY, piCheckIconColor)
                iScreenY = iScreenY + 1
                Call GDIPictureBox.DrawLine(mPictureBox, iScreenX, iScreenY, iScreenX + 3, iScreenY, piCheckIconColor)
                Call GDIPictureBox.DrawLine(mPictureBox, iScreenX + 7, iScreenY, iScreenX + 10, iScreenY, piCheckIconColor)
                iScreenY = iScreenY + 1
                Call GDIPictureBox.DrawLine(mPictureBox, iScreenX, iScreenY, iScreenX + 10, iScreenY, piCheckIconColor)
                iScreenY = iScreenY + 1
                Call GDIPictureBox.DrawLine(mPictureBox, iScreenX, iScreenY, iScreenX + 10, iScreenY, piCheckIconColor)
            Next i
        End If

        '   get the data to put on the page
        lFirstVisibleEntry = mlSRFirstVisibleEntry(lSRIndex)
        lLastVisibleEntry = lSRCount - 1
        ' At most one page of entries is visible, ending at the last entry of the result.
        If lLastVisibleEntry - lFirstVisibleEntry + 1 > mlSRPageSize Then
            lLastVisibleEntry = lFirstVisibleEntry + mlSRPageSize - 1
        End If
        With mSearchResult(lSRIndex)
            If lLastVisibleEntry >= lFirstVisibleEntry AndAlso mPageColumnCount >= 0 Then
                ReDim sPageData(lLastVisibleEntry - lFirstVisibleEntry, mPageColumnCount)
                ReDim sID(lLastVisibleEntry - lFirstVisibleEntry)
                For i = 0 To lLastVisibleEntry - lFirstVisibleEntry
                    sID(i) = ""
                    For j = 0 To mPageColumnCount
                        sPageData(i, j) = ""
                    Next j
                Next i
                ' IDs for the page are fetched first, then each entry's page column data is read
                ' by ID.
                Call .GetEntryIDs(lFirstVisibleEntry, lLastVisibleEntry, sID)
                For i = lFirstVisibleEntry To lLastVisibleEntry
                    .GetColumnDataByEntryIDNet(sID(i - lFirstVisibleEntry), sColumnData, False)
                    For j = 0 To mPageColumnCount
                        ' Position j of the column data matches page field j from
                        ' SetColumnDefaults; position 0 holds the ID.
                        sPageData(i - lFirstVisibleEntry, j) = sColumnData(j)
                    Next j
                Next i
            End If
        End With

        '   label and load values for the display
        dataRows = (lDisplayHalfSize * 2) - 1
        ' Four text lines per card, indexes 0..3, for every entry on the page.
        dataColumns = 3
        ReDim sTextS(dataRows, dataColumns)
        ReDim sPageAddressS(dataRows, dataColumns)
        ReDim sPageEmailS(dataRows, dataColumns)

        '   null data
        For i = 0 To dataRows
            For j = 0 To dataColumns
                sTextS(i, j) = ""
                sPageAddressS(i, j) = ""
                sPageEmailS(i, j) = ""
            Next j
        Next i

        ' Up to four lines are built per card: name, "company / department", "street A / street B"
        ' and city-state-zip. Empty lines are skipped so later lines move up.
        For i = 0 To lLastVisibleEntry - lFirstVisibleEntry
            k = 0
            sColumnText = sPageData(i, 1)
            If Not String.IsNullOrWhiteSpace(sColumnText) Then
                sTextS(i, k) = sColumnText
                k = k + 1
            End If

            sColumnText = sPageData(i, 2)
            If Not String.IsNullOrWhiteSpace(sColumnText) Then
                ' When only the second part exists it is used alone, without the " / ".
                If sPageData(i, 3).Length > 0 Then
                    sColumnText = sColumnText & " / " & sPageData(i, 3)
                End If
            Else
                sColumnText = sPageData(i, 3)
            End If
            If Not String.IsNullOrWhiteSpace(sColumnText) Then
                sTextS(i, k) = sColumnText
                k = k + 1
            End If

            sColumnText = sPageData(i, 4)
            If Not String.IsNullOrWhiteSpace(sColumnText) Then
                If sPageData(i, 5).Length > 0 Then
                    sColumnText = sColumnText & " / " & sPageData(i, 5)
                End If
            Else
                sColumnText = sPageData(i, 5)
            End If
            If Not String.IsNullOrWhiteSpace(sColumnText) Then
                sTextS(i, k) = sColumnText
                k = k + 1
            End If

            Dim uAddress As New DorvaZa.Contact.AddressItem
            With uAddress
                .City = sPageData(i, 6)
                .State = sPageData(i, 7)
                .Zip = sPageData(i, 8)
                .Country = sPageData(i, 9)
            End With

            ' City, state, zip and country are formatted through FormatCSZ with the template
            ' "<CSZ> <T>".
            sColumnText = ApiContactAddressItem.FormatCSZ(uAddress, "<CSZ> <T>")
            If Not String.IsNullOrWhiteSpace(sColumnText) Then
                sTextS(i, k) = sColumnText
                k = k + 1
            End If

            For k = 0 To 3
                ' Phone type k is at position 11+2k and its number at 12+2k, giving up to four
                ' phone lines beside the address lines.
                Dim sValue As String = sPageData(i, 11 + k * 2)
                If String.IsNullOrWhiteSpace(sValue) Then
                    sPageAddressS(i, k) = ""
                Else
                    sPageAddressS(i, k) = sValue.Trim
                End If
                sValue = sPageData(i, 11 + k * 2 + 1)
                If String.IsNullOrWhiteSpace(sValue) Then
                    sPageEmailS(i, k) = ""
                Else
                    sPageEmailS(i, k) = sValue.Trim
                End If
            Next k
        Next i

        '   draw strings
        fore1 = piBlackColor
        For i = 0 To lDisplayHalfSize - 1
            For j = 0 To 1
                ' Entries run down each section: with 6 rows, row 2 of the right section is entry
                ' 6+2 = 8 of the page.
                lEntryIndex = j * lDisplayHalfSize + i
                lEntryNum = lEntryIndex + mlSRFirstVisibleEntry(lSRIndex)
                ' Full draws handle every card; a single-card draw matches only the requested
                ' absolute entry number.
                If lDisplayIndex < 0 OrElse lDisplayIndex = lEntryNum Then
                    '   name/address column
                    Call GDIPictureBox.DrawRectFilled(mPictureBox, iColumnX1(j, 0), iEntryY(i) + 1, iColumnX1(j, 0) + iColumnWidth(j, 0) - 1, iEntryY(i) + mlSRPageCellHeight - 1, piWhiteColor)
                    ' phone type column
                    Call GDIPictureBox.DrawRectFilled(mPictureBox, iColumnX1(j, 1), iEntryY(i) + 1, iColumnX1(j, 1) + iColumnWidth(j, 1) - 1, iEntryY(i) + mlSRPageCellHeight - 1, piSepBackColor)
                    ' phone number column
                    Call GDIPictureBox.DrawRectFilled(mPictureBox, iColumnX1(j, 2), iEntryY(i) + 1, iColumnX1(j, 2) + iColumnWidth(j, 2) - 1, iEntryY(i) + mlSRPageCellHeight - 1, piWhiteColor)
                    ' Slots beyond the last entry get no checkbox and stay blank, which covers a
                    ' partly filled last page.
                    If lEntryNum < lSRCount Then
                        lCellWidth = lCheckBoxSize

                        'draw the checkbox
                        Call GDIPictureBox.DrawRectNoFill(mPictureBox, iColumnX1(j, 0), iEntryY(i), iColumnX1(j, 0) + lCellWidth, iEntryY(i) + lCellWidth, piCheckBoxColor)
                        If mSearchResult(lSRIndex).IsCheckedByEntryID(sID(lEntryIndex)) Then
                            Call GDIPictureBox.DrawLine(mPictureBox, iColumnX1(j, 0), iEntryY(i), iColumnX1(j, 0) + lCellWidth, iEntryY(i) + lCellWidth, piCheckBoxColor)
                            Call GDIPictureBox.DrawLine(mPictureBox, iColumnX1(j, 0), iEntryY(i) + lCellWidth, iColumnX1(j, 0) + lCellWidth, iEntryY(i), piCheckBoxColor)
                        End If
                        ' A filled bar below the checkbox marks the active entry.
                        If lEntryNum = mlSRActiveEntry(lSRIndex) Then
                            Call GDIPictureBox.DrawRectFilled(mPictureBox, iColumnX1(j, 0), iEntryY(i) + lCellWidth + 1, iColumnX1(j, 0) + lCellWidth, iEntryY(i) + mlSRPageCellHeight - 1, piActiveColor)
                        End If
                    Else
                        ' clear the background
                        Call GDIPictureBox.DrawRectFilled(mPictureBox, iColumnX1(j, 0), iEntryY(i) + 1, iColumnX1(j, 0) + lCellWidth, iEntryY(i) + mlSRPageCellHeight - 1, piWhiteColor)
                    End If

                    ' print data for this entry
                    lCellWidth = iColumnWidth(j, 0) - iTextX(j, 0) + iColumnX1(j, 0)
                    ' Text widths are the column widths minus the text offset, floored at 0.
                    If lCellWidth < 0 Then lCellWidth = 0
                    lColor2Width = iColumnWidth(j, 1) - iTextX(j, 1) + iColumnX1(j, 1)
                    If lColor2Width < 0 Then lColor2Width = 0
                    lColor3Width = iColumnWidth(j, 2) - iTextX(j, 2) + iColumnX1(j, 2)
                    If lColor3Width < 0 Then lColor3Width = 0

                    For k = 0 To 3
                        ' Lines are one font height apart inside the card, starting 1 px below its
                        ' top line.
                        lTextY = iEntryY(i) + k * mlSRPageStringHeight + 1
                        '   name/address
                        If sTextS(lEntryIndex, k).Length > 0 Then
                            sColumnText = sTextS(lEntryIndex, k)
                            ' decrease string size if too long
                            If k = 0 Then
                                ' The first line uses font variant 0 with True both for measuring
                                ' and printing, so truncation matches the printed width.
                                Call GDIPictureBox.StringSizeFont(mPictureBox, sColumnText, iPageStringWidth, iPageStringHeight, 0, True)
                                Do While iPageStringWidth > lCellWidth AndAlso sColumnText.Length > 0
                                    sColumnText = sColumnText.Substring(0, sColumnText.Length - 1).TrimEnd
                                    Call GDIPictureBox.StringSizeFont(mPictureBox, sColumnText, iPageStringWidth, iPageStringHeight, 0, True)
                                Loop
                                Call GDIPictureBox.PrintStringFontColor(mPictureBox, sColumnText, iTextX(j, 0), lTextY, 0, True, fore1)
                            Else
                                Call GDIPictureBox.StringSize(mPictureBox, sColumnText, iPageStringWidth, iPageStringHeight)
                                ' Text is cut one character at a time until it fits the name and
                                ' address column.
                                Do While iPageStringWidth > lCellWidth AndAlso sColumnText.Length > 0
                                    sColumnText = sColumnText.Substring(0, sColumnText.Length - 1).TrimEnd
                                    Call GDIPictureBox.StringSize(mPictureBox, sColumnText, iPageStringWidth, iPageStringHeight)
                                Loop
                                Call GDIPictureBox.PrintStringColor(mPictureBox, sColumnText, iTextX(j, 0), lTextY, fore1)
                            End If
                            ' The shortened text is stored back into the array.
                            sTextS(lEntryIndex, k) = sColumnText
                        End If
                        '   phone type
                        If sPageAddressS(lEntryIndex, k).Length > 0 Then
                            sColumnText = sPageAddressS(lEntryIndex, k)
                            Call GDIPictureBox.StringSize(mPictureBox, sColumnText, iPageStringWidth, iPageStringHeight)
                            ' Phone types are truncated to their narrow column the same way.
                            Do While iPageStringWidth > lColor2Width AndAlso sColumnText.Length > 0
                                sColumnText = sColumnText.Substring(0, sColumnText.Length - 1).TrimEnd
                                Call GDIPictureBox.StringSize(mPictureBox, sColumnText, iPageStringWidth, iPageStringHeight)
                            Loop
                            sPageAddressS(lEntryIndex, k) = sColumnText
                            Call GDIPictureBox.PrintStringColor(mPictureBox, sColumnText, iTextX(j, 1), lTextY, fore1)
                        End If
                        '   phone number
                        If sPageEmailS(lEntryIndex, k).Length > 0 Then
                            sColumnText = sPageEmailS(lEntryIndex, k)
                            Call GDIPictureBox.StringSize(mPictureBox, sColumnText, iPageStringWidth, iPageStringHeight)
                            ' Phone numbers are truncated to the remaining width of the section.
                            Do While iPageStringWidth > lColor3Width AndAlso sColumnText.Length > 0
                                sColumnText = sColumnText.Substring(0, sColumnText.Length - 1).TrimEnd
                                Call GDIPictureBox.StringSize(mPictureBox, sColumnText, iPageStringWidth, iPageStringHeight)
                            Loop
                            sPageEmailS(lEntryIndex, k) = sColumnText
                            Call GDIPictureBox.PrintStringColor(mPictureBox, sColumnText, iTextX(j, 2), lTextY, fore1)
                        End If
                    Next k
                End If
            Next j
        Next i

        ' previous page arrow
        If mlSRFirstVisibleEntry(lSRIndex) > 1 Then
            ' The previous-page arrow appears whenever the page does not start at 0, since page
            ' starts are multiples of a page size of at least 2.
            Call GDIPictureBox.DrawLine(mPictureBox, sLeftX1 + 1, iBottomY - 22, sLeftX1 + 16, iBottomY - 7, piArrowLightColor)
            Call GDIPictureBox.DrawLine(mPictureBox, sLeftX1 + 11, iBottomY - 9, sLeftX1 + 15, iBottomY - 9, piArrowLightColor)
            Call GDIPictureBox.DrawLine(mPictureBox, sLeftX1 + 9, iBottomY - 8, sLeftX1 + 11, iBottomY - 8, piArrowLightColor)
            Call GDIPictureBox.DrawLine(mPictureBox, sLeftX1 + 9, iBottomY - 8, sLeftX1 + 9, iBottomY - 6, piArrowLightColor)
            Call GDIPictureBox.DrawLine(mPictureBox, sLeftX1 + 8, iBottomY - 6, sLeftX1 + 8, iBottomY - 4, piArrowLightColor)
            Call GDIPictureBox.DrawLine(mPictureBox, sLeftX1 + 7, iBottomY - 4, sLeftX1 + 7, iBottomY, piArrowLightColor)

            Call GDIPictureBox.DrawLine(mPictureBox, sLeftX1 + 1, iBottomY - 21, sLeftX1 + 1, iBottomY, piArrowDarkColor)
            Call GDIPictureBox.DrawLine(mPictureBox, sLeftX1 + 2, iBottomY - 17, sLeftX1 + 2, iBottomY, piArrowDarkColor)
            Call GDIPictureBox.DrawLine(mPictureBox, sLeftX1 + 3, iBottomY - 13, sLeftX1 + 3, iBottomY, piArrowDarkColor)
            Call GDIPictureBox.DrawLine(mPictureBox, sLeftX1 + 4, iBottomY - 9, sLeftX1 + 4, iBottomY, piArrowDarkColor)
            Call GDIPictureBox.DrawLine(mPictureBox, sLeftX1 + 5, iBottomY - 5, sLeftX1 + 5, iBottomY, piArrowDarkColor)
            Call GDIPictureBox.DrawLine(mPictureBox, sLeftX1 + 6, iBottomY - 1, sLeftX1 + 6, iBottomY, piArrowDarkColor)

            Call GDIPictureBox.DrawLine(mPictureBox, sLeftX1 + 2, iBottomY - 20, sLeftX1 + 2, iBottomY - 17, piWhiteColor)
            Call GDIPictureBox.DrawLine(mPictureBox, sLeftX1 + 3, iBottomY - 19, sLeftX1 + 3, iBottomY - 13, piWhiteColor)
            Call GDIPictureBox.DrawLine(mPictureBox, sLeftX1 + 4, iBottomY - 18, sLeftX1 + 4, iBottomY - 9, piWhiteColor)
            Call GDIPictureBox.DrawLine(mPictureBox, sLeftX1 + 5, iBottomY - 17, sLeftX1 + 5, iBottomY - 5, piWhiteColor)
            Call GDIPictureBox.DrawLine(mPictureBox, sLeftX1 + 6, iBottomY - 16, sLeftX1 + 6, iBottomY - 1, piWhiteColor)
            Call GDIPictureBox.DrawLine(mPictureBox, sLeftX1 + 7, iBottomY - 15, sLeftX1 + 7, iBottomY - 4, piWhiteColor)
            Call GDIPictureBox.DrawLine(mPictureBox, sLeftX1 + 8, iBottomY - 14, sLeftX1 + 8, iBottomY - 6, piWhiteColor)
            Call GDIPictureBox.DrawLine(mPictureBox, sLeftX1 + 9, iBottomY - 13, sLeftX1 + 9, iBottomY - 8, piWhiteColor)
            Call GDIPictureBox.DrawLine(mPictureBox, sLeftX1 + 10, iBottomY - 12, sLeftX1 + 10, iBottomY - 8, piWhiteColor)
            Call GDIPictureBox.DrawLine(mPictureBox, sLeftX1 + 11, iBottomY - 11, sLeftX1 + 11, iBottomY - 9, piWhiteColor)
            Call GDIPictureBox.DrawLine(mPictureBox, sLeftX1 + 12, iBottomY - 10, sLeftX1 + 12, iBottomY - 9, piWhiteColor)
        End If
        ' next page arrow
        If lSRCount > mlSRPageSize Then
            ' The next-page arrow appears only when entries remain after this page.
            If mlSRFirstVisibleEntry(lSRIndex) + mlSRPageSize < lSRCount Then
                Call GDIPictureBox.DrawLine(mPictureBox, sRightX2 - 1, iBottomY - 22, sRightX2 - 16, iBottomY - 7, piArrowLightColor)
                Call GDIPictureBox.DrawLine(mPictureBox, sRightX2 - 11, iBottomY - 9, sRightX2 - 15, iBottomY - 9, piArrowLightColor)
                Call GDIPictureBox.DrawLine(mPictureBox, sRightX2 - 9, iBottomY - 8, sRightX2 - 11, iBottomY - 8, piArrowLightColor)
                Call GDIPictureBox.DrawLine(mPictureBox, sRightX2 - 9, iBottomY - 8, sRightX2 - 9, iBottomY - 6, piArrowLightColor)
                Call GDIPictureBox.DrawLine(mPictureBox, sRightX2 - 8, iBottomY - 6, sRightX2 - 8, iBottomY - 4, piArrowLightColor)
                Call GDIPictureBox.DrawLine(mPictureBox, sRightX2 - 7, iBottomY - 4, sRightX2 - 7, iBottomY, piArrowLightColor)

                Call GDIPictureBox.DrawLine(mPictureBox, sRightX2 - 1, iBottomY - 21, sRightX2 - 1, iBottomY, piArrowDarkColor)
                Call GDIPictureBox.DrawLine(mPictureBox, sRightX2 - 2, iBottomY - 17, sRightX2 - 2, iBottomY, piArrowDarkColor)
                Call GDIPictureBox.DrawLine(mPictureBox, sRightX2 - 3, iBottomY - 13, sRightX2 - 3, iBottomY, piArrowDarkColor)
                Call GDIPictureBox.DrawLine(mPictureBox, sRightX2 - 4, iBottomY - 9, sRightX2 - 4, iBottomY, piArrowDarkColor)
                Call GDIPictureBox.DrawLine(mPictureBox, sRightX2 - 5, iBottomY - 5, sRightX2 - 5, iBottomY, piArrowDarkColor)
                Call GDIPictureBox.DrawLine(mPictureBox, sRightX2 - 6, iBottomY - 1, sRightX2 - 6, iBottomY, piArrowDarkColor)
            End If
        End If

        '   draw page selection
        For i = 0 To mcPageSelection_Max
            ' Selector state is cleared on every draw, so a single-page result leaves nothing
            ' clickable.
            mlPageSelection_PageNum(i) = 0
            mlPageSelection_X(i) = 0
        Next i
        ' The selector sits in the bottom margin, ending SRP_BOTTOMMARGIN below the cards.
        mlPageSelection_Y2 = iBottomY + SRP_BOTTOMMARGIN
        mlPageSelection_Y1 = mlPageSelection_Y2
        lTotalPages = TotalPages()
        ' With only one page no selector is drawn and Y1 equals Y2.
        If lTotalPages > 1 Then
            lCurrentPage = CurrentPage()
            ' Example with page 10 of 30: slots 0..5 first get 4..9, slot 6 gets 10, and slots
            ' 7..11 get 11..15.
            mlPageSelection_PageNum(mcPageSelection_Mid) = lCurrentPage
            For i = mcPageSelection_Mid - 1 To 0 Step -1
                ' Counting down stops at page 1; earlier slots get 0 and stay empty.
                If mlPageSelection_PageNum(i + 1) > 1 Then
                    mlPageSelection_PageNum(i) = mlPageSelection_PageNum(i + 1) - 1
                Else
                    mlPageSelection_PageNum(i) = 0
                End If
            Next i
            ' The leftmost slot becomes a jump to page 1, so the example row starts 1, 5, 6.
            If mlPageSelection_PageNum(0) > 1 Then
                mlPageSelection_PageNum(0) = 1
            End If
            ' Counting up stops at the last page, leaving later slots empty.
            For i = mcPageSelection_Mid + 1 To mcPageSelection_Max - 1
                If mlPageSelection_PageNum(i - 1) < lTotalPages AndAlso mlPageSelection_PageNum(i - 1) > 0 Then
                    mlPageSelection_PageNum(i) = mlPageSelection_PageNum(i - 1) + 1
                Else
                    mlPageSelection_PageNum(i) = 0
                End If
            Next i
            ' The rightmost slot becomes a jump to the last page, so the example row ends 14, 30.
            If mlPageSelection_PageNum(mcPageSelection_Max - 1) > 0 Then
                If mlPageSelection_PageNum(mcPageSelection_Max - 1) < lTotalPages Then
                    mlPageSelection_PageNum(mcPageSelection_Max - 1) = lTotalPages
                End If
            End If

            ' first determine the size of the page selector digits
            lDigitCount = lTotalPages.ToString.Length
            ' Boxes are sized for the digit count of the largest page number, with at least two
            ' digits, measured with "9" characters.
            If lDigitCount < 2 Then lDigitCount = 2
            sColumnText = New String("9"c, lDigitCount)
            Call GDIPictureBox.StringSizeFont(mPictureBox, sColumnText, iPageStringWidth, iPageStringHeight, 0, True)
            ' The current-page box is measured with the variant font used to print its number, so
            ' it can be wider than the others.
            lPageSelectionTargetSize = iPageStringWidth + 4
            mlPageSelection_Y1 = mlPageSelection_Y2 - iPageStringHeight - 4

            ' then locate exact positions
            Call GDIPictureBox.StringSize(mPictureBox, sColumnText, iPageStringWidth, iPageStringHeight)
            ' The other boxes use the normal font width plus 4.
            lPageSelectorSeparation = iPageStringWidth + 4
            ' The current-page box is centred on the gap between the sections and the other boxes
            ' are laid out left and right from it.
            mlPageSelection_X(mcPageSelection_Mid) = ((sLeftX2 + sRightX1 - lPageSelectionTargetSize) \ 2) + 1
            mlPageSelection_X(mcPageSelection_Mid + 1) = mlPageSelection_X(mcPageSelection_Mid) + lPageSelectionTargetSize
            For i = mcPageSelection_Mid - 1 To 0 Step -1
                mlPageSelection_X(i) = mlPageSelection_X(i + 1) - lPageSelectorSeparation
            Next i
            For i = mcPageSelection_Mid + 2 To mcPageSelection_Max
                mlPageSelection_X(i) = mlPageSelection_X(i - 1) + lPageSelectorSeparation
            Next i

            fore1 = pTextColor
            For i = 0 To mcPageSelection_Max - 1
                If mlPageSelection_PageNum(i) > 0 Then
                    ' Each occupied slot gets a bordered box from X(i) to X(i+1) with its page
                    ' number centred inside.
                    Call GDIPictureBox.DrawLine(mPictureBox, mlPageSelection_X(i), mlPageSelection_Y1, mlPageSelection_X(i + 1), mlPageSelection_Y1, piSelectorBorderColor)
                    Call GDIPictureBox.DrawLine(mPictureBox, mlPageSelection_X(i), mlPageSelection_Y1, mlPageSelection_X(i), mlPageSelection_Y2, piSelectorBorderColor)
                    Call GDIPictureBox.DrawLine(mPictureBox, mlPageSelection_X(i), mlPageSelection_Y2, mlPageSelection_X(i + 1), mlPageSelection_Y2, piSelectorBorderColor)
                    Call GDIPictureBox.DrawLine(mPictureBox, mlPageSelection_X(i + 1), mlPageSelection_Y1, mlPageSelection_X(i + 1), mlPageSelection_Y2 + 1, piSelectorBorderColor)
                    Call GDIPictureBox.DrawRectFilled(mPictureBox, mlPageSelection_X(i) + 1, mlPageSelection_Y1 + 1,
                                                          mlPageSelection_X(i + 1) - 1,
                                                          mlPageSelection_Y2 - 1, piSelectorBackColor)

                    sColumnText = mlPageSelection_PageNum(i).ToString
                    ' The current page number is printed in the same font variant used to size its
                    ' box.
                    If i = mcPageSelection_Mid Then
                        Call GDIPictureBox.StringSizeFont(mPictureBox, sColumnText, iPageStringWidth, iPageStringHeight, 0, True)
                        lPageX = (mlPageSelection_X(i) + mlPageSelection_X(i + 1) - iPageStringWidth) \ 2 + 1
                        lPageY = mlPageSelection_Y1 + 2
                        Call GDIPictureBox.PrintStringFontColor(mPictureBox, sColumnText, lPageX, lPageY, 0, True, fore1)
                    Else
                        Call GDIPictureBox.StringSize(mPictureBox, sColumnText, iPageStringWidth, iPageStringHeight)
                        lPageX = (mlPageSelection_X(i) + mlPageSelection_X(i + 1) - iPageStringWidth) \ 2 + 1
                        lPageY = mlPageSelection_Y1 + 2
                        Call GDIPictureBox.PrintStringColor(mPictureBox, sColumnText, lPageX, lPageY, fore1)
                    End If
                End If
            Next i
        End If
        mbDrawingDisplayPage = False
        Exit Sub

DrawDisplayPage_Error:
        ' Errors are shown only while the form is visible and not null-reference errors, and the
        ' re-entry flag is cleared in that case.
        If mParentForm.Visible Then
            ' don't log errors that occur while form is being created

            ' ignore this particular error because it occurs randomly
            ' it is caused by the picture box getting disposed
            Dim sErr As String = Err.Description
            If sErr IsNot Nothing AndAlso Not sErr.StartsWith("Object reference not set to an instance", StringComparison.OrdinalIgnoreCase) Then
                MAIN1.oaMsgBox(mParentForm, "Error drawing page." & Environment.NewLine & Environment.NewLine & sErr, "")
            End If
            mbDrawingDisplayPage = False
        Else
            ' don't log errors that occur while form is being created
            Resume Next
        End If
    End Sub
    ''' <summary>
    ''' Handles a click at X,Y on the current result: page arrows, the page selector, checkbox
    ''' toggles and moving the active entry. Returns the clicked entry index, -1 for no entry, and
    ''' in list view -2 or -3 for heading clicks. Positions come from CalculateDimensions and the
    ''' last draw.
    ''' </summary>
    Public Function MoveToPoint(ByVal X As Int32, ByVal Y As Int32, Optional ByVal bShiftKey As Boolean = False) As Int32
        Dim ActiveEntryOld As Int32  ' active entry before processing mouse down
        Dim lSRCount As Int32
        Dim j As Int32
        Dim k As Int32
        Dim bCheck As Boolean
        Dim bExpandCheck As Boolean
        Dim lExpandIndex1 As Int32
        Dim lExpandIndex2 As Int32
        Dim i As Int32
        Dim bCursor As Boolean
        Dim lTargetY As Int32

        On Error Resume Next
        j = mSRIndex(0)
        lSRCount = mSearchResult(j).ContactCount
        ' The active entry before the click is the anchor for shift-click range checking.
        ActiveEntryOld = mlSRActiveEntry(j)
        If Not mbIsDisplayList Then
            ' Set display for current search result to the entry closest to X and Y
            ' Update the display
            lTargetY = SRP_TOPMARGIN + mlSRPageHeadingHeight + ((mlSRPageSize \ 2) * mlSRPageCellHeight) - 22
            ' lTargetY lies 22 px above the bottom of the card area, where the arrows are drawn. 13
            ' is the arrow width.
            If X < 13 + SRP_LEFTMARGIN AndAlso Y > lTargetY Then
                ' The previous-page arrow zone is X below 27 and Y more than 350 in the layout
                ' example; it acts only when not on the first page.
                If mlSRFirstVisibleEntry(j) > 0 Then
                    bCursor = Not (System.Windows.Forms.Cursor.Current.Equals(System.Windows.Forms.Cursors.WaitCursor))
                    If bCursor Then System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    k = mlSRActiveEntry(j)
                    ScrollPageUp()
                    If bCursor Then System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    ' The result is -1 when paging did not move the active entry, otherwise the
                    ' new active entry.
                    If k = mlSRActiveEntry(j) Then
                        MoveToPoint = -1
                    Else
                        MoveToPoint = mlSRActiveEntry(j)
                    End If
                End If
            ElseIf X > mPictureBox.ClientRectangle.Width - SRP_LEFTMARGIN - 13 AndAlso Y > lTargetY Then
                ' The next-page arrow zone mirrors it at the right edge.
                If lSRCount > mlSRPageSize Then
                    ' It acts only before the last page start; with 30 entries at 12 per page that
                    ' start is 29\12*12 = 24.
                    If mlSRFirstVisibleEntry(j) < ((lSRCount - 1) \ mlSRPageSize) * mlSRPageSize Then
                        bCursor = Not (System.Windows.Forms.Cursor.Current.Equals(System.Windows.Forms.Cursors.WaitCursor))
                        If bCursor Then
                            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                        End If
                        k = mlSRActiveEntry(j)
                        ScrollPageDown()
                        If bCursor Then
                            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        End If
                        If k = mlSRActiveEntry(j) Then
                            MoveToPoint = -1
                        Else
                            MoveToPoint = mlSRActiveEntry(j)
                        End If
                    End If
                End If
            ElseIf TotalPages() > 1 AndAlso Y >= mlPageSelection_Y1 AndAlso Y <= mlPageSelection_Y2 AndAlso
            X >= mlPageSelection_X(0) AndAlso X <= mlPageSelection_X(mcPageSelection_Max) Then
                ' find the selected page
                lSRCount = 0
                ' lSRCount is reused to hold the chosen page; clicking the current page or an
                ' empty slot leaves it 0.
                For i = 0 To mcPageSelection_Max
                    If X >= mlPageSelection_X(i) AndAlso X <= mlPageSelection_X(i + 1) Then
                        If mlPageSelection_PageNum(i) > 0 Then
                            If mlPageSelection_PageNum(i) <> CurrentPage() Then
                                lSRCount = mlPageSelection_PageNum(i)
                            End If
                        End If
                        Exit For
                    End If
                Next i
                ' Jumps to the first entry of the chosen page; page 3 at 12 per page is entry 24.
                If lSRCount > 0 Then MoveTo((lSRCount - 1) * mlSRPageSize)
            Else
                ' active, toggle checkbox if clicked on
                ' find the current entry index for toggle
                If Y >= SRP_TOPMARGIN + mlSRPageHeadingHeight Then
                    ' Card row from Y. In the layout example, Y 100 gives (100-10-14)\58 = row 1.
                    MoveToPoint = (Y - SRP_TOPMARGIN - mlSRPageHeadingHeight) \ mlSRPageCellHeight
                    ' Clicks below the last card row return -1.
                    If MoveToPoint < mlSRPageSize \ 2 Then
                        ' the right half of the page shows the second half of the entries
                        If X > mPictureBox.ClientRectangle.Width \ 2 Then
                            ' A click in the right half adds half a page, so row 1 becomes entry 7
                            ' of the page before the page start is added.
                            MoveToPoint = MoveToPoint + mlSRPageSize \ 2
                        End If
                        MoveToPoint = MoveToPoint + mlSRFirstVisibleEntry(j)
                        ' Card slots past the last entry return -1.
                        If MoveToPoint >= lSRCount Then MoveToPoint = -1
                    Else
                        MoveToPoint = -1
                    End If
                Else
                    MoveToPoint = -1
                End If
                ' find the active CheckBox and toggle the check
                If MoveToPoint >= 0 AndAlso MoveToPoint < lSRCount Then
                    ' Checkbox zones are the first checkbox width after each section's left edge,
                    ' taking the panel midpoint as the right section's edge.
                    If (X > SRP_LEFTMARGIN AndAlso X <= SRP_LEFTMARGIN + (Me.miSRPageCheckBoxWidth)) OrElse (X > mPictureBox.ClientRectangle.Width \ 2 AndAlso X < mPictureBox.ClientRectangle.Width \ 2 + miSRPageCheckBoxWidth) Then
                        ' A shift-click checks every entry between the old active entry and the
                        ' clicked one, in either direction. A shift-click on the active entry, or
                        ' a plain click, toggles just that entry.
                        If bShiftKey Then
                            If ActiveEntryOld = MoveToPoint Then
                                bExpandCheck = True
                            ElseIf ActiveEntryOld < MoveToPoint Then
                                bCheck = True
                                lExpandIndex1 = ActiveEntryOld
                                lExpandIndex2 = MoveToPoint
                            Else
                                bCheck = True
                                lExpandIndex1 = MoveToPoint
                                lExpandIndex2 = ActiveEntryOld
                            End If
                        Else
                            bExpandCheck = True
                        End If
                        ' Range clicks set checks to True rather than toggling them.
                        If bCheck Then
                            For k = lExpandIndex1 To lExpandIndex2
                                mSearchResult(j).SetCheckedByIndex(k, True)
                            Next k
                        Else
                            mSearchResult(j).ToggleCheckedByIndex(MoveToPoint)
                        End If
                    End If


                End If
                If MoveToPoint >= 0 Then
                    ' A different entry is moved to with MoveTo. After a range check the whole
                    ' page is redrawn so every changed box shows, and a toggle on the active entry
                    ' redraws only that card.
                    If MoveToPoint <> (mlSRActiveEntry(j)) Then
                        Call MoveTo(MoveToPoint)
                        If bCheck Then
                            Call DrawDisplay()
                        End If
                    ElseIf bExpandCheck Then
                        Call DrawDisplay(MoveToPoint)
                    End If 'activeentry
                End If 'movetopoint greater than zero
            End If
        Else
            ' Set display for current search result to the entry closest to and less than X
            ' Update the display
            If Y < mlSRHeadingHeight - 5 Then
                ' List heading zones: Y between 4 and the heading height minus 6 returns -2, the
                ' bottom 5 px of the heading return -3, and the top 3 px return 0.
                If Y > 3 Then
                    MoveToPoint = -2
                End If
            ElseIf Y < mlSRHeadingHeight Then
                MoveToPoint = -3
            Else
                ' active,toggle checkbox if clicked on
                'find the current entry index for toggle
                MoveToPoint = (Y - mlSRHeadingHeight) \ mlSRStringHeight
                ' List row from Y. With an 18 px heading and 15 px rows, Y 70 gives (70-18)\15 =
                ' 3, then the first visible entry is added.
                If MoveToPoint >= 0 Then
                    MoveToPoint = MoveToPoint + mlSRFirstVisibleEntry(j)
                    'find the active CheckBox and toggle the check
                    If MoveToPoint < lSRCount Then
                        ' The checkbox bounds recorded on the last list draw decide whether the
                        ' click toggles a check.
                        If X >= mlCheckBoxX1 AndAlso X <= mlCheckBoxX2 Then
                            If bShiftKey Then
                                If ActiveEntryOld = MoveToPoint Then
                                    bExpandCheck = True
                                ElseIf ActiveEntryOld < MoveToPoint Then
                                    bCheck = True
                                    lExpandIndex1 = ActiveEntryOld
                                    lExpandIndex2 = MoveToPoint
                                Else
                                    bCheck = True
                                    lExpandIndex1 = MoveToPoint
                                    lExpandIndex2 = ActiveEntryOld
                                End If
                            Else
                                bExpandCheck = True
                            End If
                            If bCheck Then
                                For k = lExpandIndex1 To lExpandIndex2
                                    mSearchResult(j).SetCheckedByIndex(k, True)
                                Next k
                            Else
                                mSearchResult(j).ToggleCheckedByIndex(MoveToPoint)
                            End If
                        End If
                    Else
                        ' Rows past the last entry return -1.
                        MoveToPoint = -1
                    End If
                Else
                    MoveToPoint = -1
                End If
                If MoveToPoint >= 0 Then
                    ' Same follow-up as page view: move to the new entry, redraw everything after
                    ' a range check, or redraw the one row after a toggle on the active entry.
                    If MoveToPoint <> (mlSRActiveEntry(j)) Then
                        Call MoveTo(MoveToPoint)
                        If bCheck Then
                            Call DrawDisplay()
                        End If
                    ElseIf bExpandCheck Then
                        Call DrawDisplay(MoveToPoint)
                    End If 'activeentry
                End If 'movetopoint greater than zero
            End If
        End If
    End Function

    ' New style search functions
    Public Function SearchByCompanyLike(ByVal sCompany As String, ByVal bDoMsg As Boolean, Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current) As Int32
        ' if lError = 0 then sr(index) has entries where the company is like sCompany
        '  this is used for search by company
        Dim lError As Int32
        Dim lSRIndex As Int32
        Dim bCursor As Boolean
        On Error Resume Next
        ' Same search pattern as SearchByCriteria, filling the slot with entries whose company
        ' matches sCompany.
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            mbIsSearching = True
            If Not System.Windows.Forms.Cursor.Current.Equals(System.Windows.Forms.Cursors.WaitCursor) Then
                bCursor = True
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            End If
            AdjustSRs()
            lSRIndex = mSRIndex(Index)
            With mSearchResult(lSRIndex)
                .LimitSize = LimitSize
                .SearchOn = AccPBSearchResult.SearchOn_Enum.Folder
                ' Plain folder search: the slot uses the class-level folder scope.
                .FolderScopeID = FolderScopeID
                .FolderScopeName = FolderScopeName
                lError = .SearchByCompanyLikeApi(sCompany)
                If lError <> 0 Then ErrorDescription = .ErrorDescription
            End With
            mlSRActiveEntry(lSRIndex) = 0
            mlSRFirstVisibleEntry(lSRIndex) = 0
            Call RefreshScreen(Index) 'DrawDisplay
            If bCursor Then System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            mbIsSearching = False
        End If
        If bDoMsg AndAlso lError <> 0 Then MAIN1.oaMsgBox(mParentForm, "Unable to Search." & Environment.NewLine & Environment.NewLine & ErrorDescription, "")
        SearchByCompanyLike = lError
    End Function
    Public Function SearchByCompanyLike_ImportFolder(ByVal sCompany As String, ByVal bDoMsg As Boolean, Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current) As Int32
        ' if lError = 0 then sr(index) has entries where the company is like sCompany
        '  this is used for search by company
        Dim lError As Int32
        Dim lSRIndex As Int32
        Dim bCursor As Boolean
        On Error Resume Next
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            mbIsSearching = True
            If Not System.Windows.Forms.Cursor.Current.Equals(System.Windows.Forms.Cursors.WaitCursor) Then
                bCursor = True
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            End If
            AdjustSRs()
            lSRIndex = mSRIndex(Index)
            With mSearchResult(lSRIndex)
                .LimitSize = LimitSize
                ' Import folder variant: the slot gets the import folder ID and name instead of a
                ' folder scope.
                .SearchOn = AccPBSearchResult.SearchOn_Enum.ImportFolder
                .SearchOnImportFolderID = SearchOnImportFolderID
                .SearchOnImportFolderName = SearchOnImportFolderName
                lError = .SearchByCompanyLikeApi(sCompany)
                If lError <> 0 Then ErrorDescription = .ErrorDescription
            End With
            mlSRActiveEntry(lSRIndex) = 0
            mlSRFirstVisibleEntry(lSRIndex) = 0
            Call RefreshScreen(Index) 'DrawDisplay
            If bCursor Then System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            mbIsSearching = False
        End If
        If bDoMsg AndAlso lError <> 0 Then MAIN1.oaMsgBox(mParentForm, "Unable to Search." & Environment.NewLine & Environment.NewLine & ErrorDescription, "")
        SearchByCompanyLike_ImportFolder = lError
    End Function
    Public Function SearchByCompanyLike_Campaign(ByVal sCompany As String, ByVal bDoMsg As Boolean, Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current) As Int32
        ' if lError = 0 then sr(index) has entries where the company is like sCompany
        '  this is used for search by company
        Dim lError As Int32
        Dim lSRIndex As Int32
        Dim bCursor As Boolean
        On Error Resume Next
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            mbIsSearching = True
            If Not System.Windows.Forms.Cursor.Current.Equals(System.Windows.Forms.Cursors.WaitCursor) Then
                bCursor = True
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            End If
            AdjustSRs()
            lSRIndex = mSRIndex(Index)
            With mSearchResult(lSRIndex)
                .LimitSize = LimitSize
                ' Campaign variant: the campaign ID, name and activity are copied into the slot
                ' before the search.
                .SearchOn = AccPBSearchResult.SearchOn_Enum.Campaign
                .SearchOnCampaignID = SearchOnCampaignID
                .SearchOnCampaignName = SearchOnCampaignName
                .SearchOnCampaignActivity = SearchOnCampaignActivity
                lError = .SearchByCompanyLikeApi(sCompany)
                If lError <> 0 Then ErrorDescription = .ErrorDescription
            End With
            mlSRActiveEntry(lSRIndex) = 0
            mlSRFirstVisibleEntry(lSRIndex) = 0
            Call RefreshScreen(Index) 'DrawDisplay
            If bCursor Then System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            mbIsSearching = False
        End If
        If bDoMsg AndAlso lError <> 0 Then MAIN1.oaMsgBox(mParentForm, "Unable to Search." & Environment.NewLine & Environment.NewLine & ErrorDescription, "")
        SearchByCompanyLike_Campaign = lError
    End Function
    Public Function SearchByCompanyLike_CampaignGroup(ByVal sCompany As String, ByVal bDoMsg As Boolean, Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current) As Int32
        ' if lError = 0 then sr(index) has entries where the company is like sCompany
        '  this is used for search by company
        Dim lError As Int32
        Dim lSRIndex As Int32
        Dim bCursor As Boolean
        On Error Resume Next
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            mbIsSearching = True
            If Not System.Windows.Forms.Cursor.Current.Equals(System.Windows.Forms.Cursors.WaitCursor) Then
                bCursor = True
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            End If
            AdjustSRs()
            lSRIndex = mSRIndex(Index)
            With mSearchResult(lSRIndex)
                .LimitSize = LimitSize
                ' Campaign group variant: group ID, name and activity are copied into the slot.
                .SearchOn = AccPBSearchResult.SearchOn_Enum.CampaignGroup
                .SearchOnCampaignGroupID = SearchOnCampaignGroupID
                .SearchOnCampaignGroupName = SearchOnCampaignGroupName
                .SearchOnCampaignGroupActivity = SearchOnCampaignGroupActivity
                lError = .SearchByCompanyLikeApi(sCompany)
                If lError <> 0 Then ErrorDescription = .ErrorDescription
            End With
            mlSRActiveEntry(lSRIndex) = 0
            mlSRFirstVisibleEntry(lSRIndex) = 0
            Call RefreshScreen(Index) 'DrawDisplay
            If bCursor Then System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            mbIsSearching = False
        End If
        If bDoMsg AndAlso lError <> 0 Then MAIN1.oaMsgBox(mParentForm, "Unable to Search." & Environment.NewLine & Environment.NewLine & ErrorDescription, "")
        SearchByCompanyLike_CampaignGroup = lError
    End Function
    Public Function SearchByCompanyLike_Website(ByVal sCompany As String, ByVal bDoMsg As Boolean, Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current) As Int32
        ' if lError = 0 then sr(index) has entries where the company is like sCompany
        '  this is used for search by company
        Dim lError As Int32
        Dim lSRIndex As Int32
        Dim bCursor As Boolean
        On Error Resume Next
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            mbIsSearching = True
            If Not System.Windows.Forms.Cursor.Current.Equals(System.Windows.Forms.Cursors.WaitCursor) Then
                bCursor = True
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            End If
            AdjustSRs()
            lSRIndex = mSRIndex(Index)
            With mSearchResult(lSRIndex)
                .LimitSize = LimitSize
                ' Website variant: website ID, name and activity are copied into the slot.
                .SearchOn = AccPBSearchResult.SearchOn_Enum.Website
                .SearchOnWebsiteID = SearchOnWebsiteID
                .SearchOnWebsiteName = SearchOnWebsiteName
                .SearchOnWebsiteActivity = SearchOnWebsiteActivity
                lError = .SearchByCompanyLikeApi(sCompany)
                If lError <> 0 Then ErrorDescription = .ErrorDescription
            End With
            mlSRActiveEntry(lSRIndex) = 0
            mlSRFirstVisibleEntry(lSRIndex) = 0
            Call RefreshScreen(Index) 'DrawDisplay
            If bCursor Then System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            mbIsSearching = False
        End If
        If bDoMsg AndAlso lError <> 0 Then MAIN1.oaMsgBox(mParentForm, "Unable to Search." & Environment.NewLine & Environment.NewLine & ErrorDescription, "")
        SearchByCompanyLike_Website = lError
    End Function

    Public Function SearchByLastNameLike(ByVal sLast As String, ByVal bDoMsg As Boolean, Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current, Optional ByVal bRefreshScreen As Boolean = True, Optional ByVal bSortByCompany As Boolean = False) As Int32

        ' search by LastName like at index:
        ' if lError = 0 then sr() has entries where the lastname is like sLast
        Dim lError As Int32
        Dim lSRIndex As Int32
        Dim bCursor As Boolean
        '
        On Error Resume Next
        ' Same search pattern as SearchByCriteria for last names matching sLast. bRefreshScreen
        ' can skip the redraw, and bSortByCompany is passed to the search.
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            mbIsSearching = True
            If Not System.Windows.Forms.Cursor.Current.Equals(System.Windows.Forms.Cursors.WaitCursor) Then
                bCursor = True
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            End If
            AdjustSRs()
            lSRIndex = mSRIndex(Index)
            With mSearchResult(lSRIndex)
                .LimitSize = LimitSize
                .SearchOn = AccPBSearchResult.SearchOn_Enum.Folder
                .FolderScopeID = Me.FolderScopeID
                .FolderScopeName = Me.FolderScopeName
                lError = .SearchByLastNameLikeApi(sLast, bSortByCompany)
                If lError <> 0 Then Me.ErrorDescription = .ErrorDescription
            End With
            mlSRActiveEntry(lSRIndex) = 0
            mlSRFirstVisibleEntry(lSRIndex) = 0
            ' With bRefreshScreen False the slot's scroll state is still reset, but nothing is
            ' redrawn until the caller does it.
            If bRefreshScreen Then Call RefreshScreen(Index) 'DrawDisplay
            If bCursor Then System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            mbIsSearching = False
        End If
        If bDoMsg AndAlso lError <> 0 Then MAIN1.oaMsgBox(mParentForm, "Unable to Search." & Environment.NewLine & Environment.NewLine & Me.ErrorDescription, "")
        SearchByLastNameLike = lError

    End Function

    Public Function SearchByLastNameLike_ImportFolder(ByVal sLast As String, ByVal bDoMsg As Boolean, Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current, Optional ByVal bRefreshScreen As Boolean = True, Optional ByVal bSortByCompany As Boolean = False) As Int32

        ' search by LastName like at index:
        ' if lError = 0 then sr() has entries where the lastname is like sLast
        Dim lError As Int32
        Dim lSRIndex As Int32
        Dim bCursor As Boolean
        '
        On Error Resume Next
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            mbIsSearching = True
            If Not System.Windows.Forms.Cursor.Current.Equals(System.Windows.Forms.Cursors.WaitCursor) Then
                bCursor = True
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            End If
            AdjustSRs()
            lSRIndex = mSRIndex(Index)
            With mSearchResult(lSRIndex)
                .LimitSize = LimitSize
                ' Import folder variant of the last-name search; the folder scope is not copied
                ' here.
                .SearchOn = AccPBSearchResult.SearchOn_Enum.ImportFolder
                .SearchOnImportFolderID = Me.SearchOnImportFolderID
                .SearchOnImportFolderName = Me.SearchOnImportFolderName
                lError = .SearchByLastNameLikeApi(sLast, bSortByCompany)
                If lError <> 0 Then Me.ErrorDescription = .ErrorDescription
            End With
            mlSRActiveEntry(lSRIndex) = 0
            mlSRFirstVisibleEntry(lSRIndex) = 0
            If bRefreshScreen Then Call RefreshScreen(Index) 'DrawDisplay
            If bCursor Then System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            mbIsSearching = False
        End If
        If bDoMsg AndAlso lError <> 0 Then MAIN1.oaMsgBox(mParentForm, "Unable to Search." & Environment.NewLine & Environment.NewLine & Me.ErrorDescription, "")
        SearchByLastNameLike_ImportFolder = lError

    End Function

    Public Function SearchByLastNameLike_Campaign(ByVal sLast As String, ByVal bDoMsg As Boolean, Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current, Optional ByVal bRefreshScreen As Boolean = True, Optional ByVal bSortByCompany As Boolean = False) As Int32

        ' search by LastName like at index:
        ' if lError = 0 then sr() has entries where the lastname is like sLast
        Dim lError As Int32
        Dim lSRIndex As Int32
        Dim bCursor As Boolean
        '
        On Error Resume Next
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            mbIsSearching = True
            If Not System.Windows.Forms.Cursor.Current.Equals(System.Windows.Forms.Cursors.WaitCursor) Then
                bCursor = True
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            End If
            AdjustSRs()
            lSRIndex = mSRIndex(Index)
            With mSearchResult(lSRIndex)
                .LimitSize = LimitSize
                ' Campaign variant of the last-name search, using the class-level campaign
                ' settings.
                .SearchOn = AccPBSearchResult.SearchOn_Enum.Campaign
                .SearchOnCampaignID = Me.SearchOnCampaignID
                .SearchOnCampaignName = Me.SearchOnCampaignName
                .SearchOnCampaignActivity = Me.SearchOnCampaignActivity
                lError = .SearchByLastNameLikeApi(sLast, bSortByCompany)
                If lError <> 0 Then Me.ErrorDescription = .ErrorDescription
            End With
            mlSRActiveEntry(lSRIndex) = 0
            mlSRFirstVisibleEntry(lSRIndex) = 0
            If bRefreshScreen Then Call RefreshScreen(Index) 'DrawDisplay
            If bCursor Then System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            mbIsSearching = False
        End If
        If bDoMsg AndAlso lError <> 0 Then MAIN1.oaMsgBox(mParentForm, "Unable to Search." & Environment.NewLine & Environment.NewLine & Me.ErrorDescription, "")
        SearchByLastNameLike_Campaign = lError

    End Function

    Public Function SearchByLastNameLike_CampaignGroup(ByVal sLast As String, ByVal bDoMsg As Boolean, Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current, Optional ByVal bRefreshScreen As Boolean = True, Optional ByVal bSortByCompany As Boolean = False) As Int32

        ' search by LastName like at index:
        ' if lError = 0 then sr() has entries where the lastname is like sLast
        Dim lError As Int32
        Dim lSRIndex As Int32
        Dim bCursor As Boolean
        '
        On Error Resume Next
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            mbIsSearching = True
            If Not System.Windows.Forms.Cursor.Current.Equals(System.Windows.Forms.Cursors.WaitCursor) Then
                bCursor = True
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            End If
            AdjustSRs()
            lSRIndex = mSRIndex(Index)
            With mSearchResult(lSRIndex)
                .LimitSize = LimitSize
                ' Campaign group variant of the last-name search.
                .SearchOn = AccPBSearchResult.SearchOn_Enum.CampaignGroup
                .SearchOnCampaignGroupID = Me.SearchOnCampaignGroupID
                .SearchOnCampaignGroupName = Me.SearchOnCampaignGroupName
                .SearchOnCampaignGroupActivity = Me.SearchOnCampaignGroupActivity
                lError = .SearchByLastNameLikeApi(sLast, bSortByCompany)
                If lError <> 0 Then Me.ErrorDescription = .ErrorDescription
            End With
            mlSRActiveEntry(lSRIndex) = 0
            mlSRFirstVisibleEntry(lSRIndex) = 0
            If bRefreshScreen Then Call RefreshScreen(Index) 'DrawDisplay
            If bCursor Then System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            mbIsSearching = False
        End If
        If bDoMsg AndAlso lError <> 0 Then MAIN1.oaMsgBox(mParentForm, "Unable to Search." & Environment.NewLine & Environment.NewLine & Me.ErrorDescription, "")
        SearchByLastNameLike_CampaignGroup = lError

    End Function

    Public Function SearchByLastNameLike_Website(ByVal sLast As String, ByVal bDoMsg As Boolean, Optional ByVal Index As SearchResultIndex_Enum = SearchResultIndex_Enum.Current, Optional ByVal bRefreshScreen As Boolean = True, Optional ByVal bSortByCompany As Boolean = False) As Int32

        ' search by LastName like at index:
        ' if lError = 0 then sr() has entries where the lastname is like sLast
        Dim lError As Int32
        Dim lSRIndex As Int32
        Dim bCursor As Boolean
        '
        On Error Resume Next
        If Index >= 0 AndAlso Index <= SearchResultIndex_Max Then
            mbIsSearching = True
            If Not System.Windows.Forms.Cursor.Current.Equals(System.Windows.Forms.Cursors.WaitCursor) Then
                bCursor = True
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            End If
            AdjustSRs()
            lSRIndex = mSRIndex(Index)
            With mSearchResult(lSRIndex)
                .LimitSize = LimitSize
                ' Website variant of the last-name search, using the class-level website ID, name
                ' and activity.
                .SearchOn = AccPBSearchResult.SearchOn_Enum.Website
                .SearchOnWebsiteID = Me.SearchOnWebsiteID
                .SearchOnWebsiteName = Me.SearchOnWebsiteName
                .SearchOnWebsiteActivity = Me.SearchOnWebsiteActivity
                lError = .SearchByLastNameLikeApi(sLast, bSortByCompany)
                If lError <> 0 Then Me.ErrorDescription = .ErrorDescription
            End With
            mlSRActiveEntry(lSRIndex) = 0
            mlSRFirstVisibleEntry(lSRIndex) = 0
            If bRefreshScreen Then Call RefreshScreen(Index) 'DrawDisplay
            If bCursor Then System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            mbIsSearching = False
        End If
        If bDoMsg AndAlso lError <> 0 Then MAIN1.oaMsgBox(mParentForm, "Unable to Search." & Environment.NewLine & Environment.NewLine & Me.ErrorDescription, "")
        SearchByLastNameLike_Website = lError

    End Function

End Class

End Namespace
