' Wraps a WinForms ListView in Details view with full-row selection, and exposes rows and columns
' by string key (the item Name) or by index. Most methods report failure through integer codes (0
' on success, negative on error) or empty strings instead of exceptions. The nested
' ListViewColumnSorter holds the sort column and direction and is attached as ListViewItemSorter.
' A header click goes through SortBy, which updates that sorter and re-sorts, and then ColumnClick
' is raised again. BeginLoading and EndLoading bracket bulk AddRow calls, so the sorter is
' detached and redraw is suspended while rows arrive. Columns given width 0 by SetColumns are
' tagged "hidden", and the width-change handlers hold them at zero.
Namespace QUAVABEX.CYVEVEXControls
Public Class cyvevexListView
    Inherits ListView
    ''' <summary>
    ''' Points at this same control. It is typed as the base ListView so that Handles
    ''' mListView.ColumnClick binds to the inherited event, not the shadowing ColumnClick declared
    ''' below. That lets the handler sort first and then raise the new event.
    ''' </summary>
    Private WithEvents mListView As ListView

    Public Delegate Sub ColumnClickEventHandler(ByVal sender As Object, ByVal e As ColumnClickEventArgs)
    ''' <summary>
    ''' Shadows the inherited ColumnClick. Code subscribing through this class receives it only
    ''' after mListView_ColumnClick has re-sorted, so handlers see the new order.
    ''' </summary>
    Public Shadows Event ColumnClick As ColumnClickEventHandler

    ''' <summary>
    ''' One sorter instance shared by SortBy, Clear and the enable and loading methods. It is
    ''' detached by setting ListViewItemSorter to Nothing rather than replaced, so its column and
    ''' direction survive BeginLoading/EndLoading and SortingEnabled toggles.
    ''' </summary>
    Private mlvwColumnSorter As ListViewColumnSorter
    ''' <summary>
    ''' Subtracted from the control width whenever SetColumns or MaximizeColumn stretch a column to
    ''' fill the remaining space.
    ''' </summary>
    Private Const mcWidthAllAdjust As Integer = 22
    Private mbSortingEnabled As Boolean = True
    ''' <summary>
    ''' True only between BeginLoading and EndLoading, so an EndLoading without a matching
    ''' BeginLoading neither calls EndUpdate nor reattaches the sorter.
    ''' </summary>
    Private mbBeginUpdateOn As Boolean   'set flag to optimization redraw/repaint of control and sort with update
    Public Sub New()
        MyBase.New()

        'This call is required by the designer.
        InitializeComponent()

        'set the lisview to use	
        mListView = Me

        ' The sorter starts with SortOrder.None, so Compare returns 0 for every pair and rows keep
        ' insertion order until the first SortBy.
        With mListView
            .FullRowSelect = True
            .View = View.Details
            ' Initialize the column sorter.
            mlvwColumnSorter = New ListViewColumnSorter()

            'useful to set this here to avoid unneccesary sorting when setting 
            '.sortkey and .sortorder properties
            .ListViewItemSorter = mlvwColumnSorter     'need the compare method

        End With

    End Sub

    Private Sub InitializeComponent()
    End Sub

    Public Property SortingEnabled As Boolean
        Get
            Return mbSortingEnabled
        End Get
        Set(ByVal bSortEnable As Boolean)
            ' Disabling drops the sorter so new rows are appended unsorted. Re-enabling reattaches
            ' it, and assigning ListViewItemSorter re-sorts the existing rows with the sorter's
            ' last column and direction.
            mbSortingEnabled = bSortEnable
            ' Guards against the property being set before New has assigned mListView and created
            ' the sorter.
            If mListView IsNot Nothing AndAlso mlvwColumnSorter IsNot Nothing Then
                If mbSortingEnabled Then
                    mListView.ListViewItemSorter = mlvwColumnSorter    'need the compare method
                Else
                    mListView.ListViewItemSorter = Nothing  'no sorting
                End If
            End If
        End Set
    End Property

    Public Sub BeginLoading()
        ' Suspends painting and detaches the sorter, so each added row is appended at the end
        ' instead of being placed by Compare while the list is built.
        mbBeginUpdateOn = True
        Me.BeginUpdate()
        mListView.ListViewItemSorter = Nothing  'no sorting
    End Sub  'cyvevexListView.BeginLoading

    Public Sub EndLoading()
        ' Reattaches the sorter only if sorting is still enabled, which sorts all loaded rows in
        ' one pass, then resumes painting.
        If mbBeginUpdateOn Then
            mbBeginUpdateOn = False
            If mbSortingEnabled Then mListView.ListViewItemSorter = mlvwColumnSorter    'restore to sort
            Me.EndUpdate()
        End If
    End Sub  'cyvevexListView.EndLoading

    Public ReadOnly Property ColumnCount() As Integer
        Get
            If mListView IsNot Nothing AndAlso mListView.Columns IsNot Nothing Then
                Return mListView.Columns.Count
            End If
            Return 0
        End Get
    End Property
    Public ReadOnly Property RowCount() As Integer
        Get
            If mListView IsNot Nothing AndAlso mListView.Items IsNot Nothing Then
                Return mListView.Items.Count
            End If
            Return 0
        End Get
    End Property

    Public Function CheckedCount() As Integer

        On Error Resume Next
        ' Returns 0 when check boxes are off, even if items had Checked set earlier.
        If mListView.CheckBoxes Then
            Return mListView.CheckedItems.Count
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Fills sKeys with the Name of each checked item, in CheckedItems order, and sets lCount to
    ''' how many were written. The return value stays at its default 0 on success and becomes -33 if
    ''' anything throws. With check boxes off or nothing checked, lCount is 0 and sKeys is left as
    ''' passed in, not resized.
    ''' </summary>
    Public Function CheckedKeys(ByRef lCount As Integer, ByRef sKeys() As String) As Integer

        Dim m_oListItem As ListViewItem

        On Error GoTo ErrorHandler

        lCount = 0

        With mListView
            If .CheckBoxes Then
                With .CheckedItems
                    If .Count > 0 Then
                        ' The array is sized to the checked count, so lCount doubles as the next
                        ' free slot. For example, three checked items fill sKeys(0..2) and leave
                        ' lCount at 3.
                        ReDim sKeys(.Count - 1)
                        For Each m_oListItem In mListView.CheckedItems
                            sKeys(lCount) = m_oListItem.Name
                            lCount = lCount + 1
                        Next
                    End If
                End With
            End If

        End With

ExitProcedure:
        Exit Function

ErrorHandler:
        CheckedKeys = -33
        Resume ExitProcedure
    End Function  'CheckedKeys

    ''' <summary>
    ''' Same contract as CheckedKeys but over every item: keys in display order, lCount the number
    ''' written, 0 on success and -33 on error. An empty list leaves sKeys untouched.
    ''' </summary>
    Public Function AllKeys(ByRef lCount As Integer, ByRef sKeys() As String) As Integer

        On Error GoTo ErrorHandler

        lCount = 0

        With mListView
            If .Items.Count > 0 Then
                ReDim sKeys(.Items.Count - 1)
                For Each m_oListItem As ListViewItem In .Items
                    sKeys(lCount) = m_oListItem.Name
                    lCount = lCount + 1
                Next
            End If

        End With

ExitProcedure:
        On Error Resume Next
        ' Success falls through to here with AllKeys still 0. On Error Resume Next keeps this exit
        ' path from re-entering the handler.
        Return AllKeys

ErrorHandler:
        AllKeys = -33
        Resume ExitProcedure
    End Function  'cyvevexListView.AllKeys

    ''' <summary>
    ''' Returns the row's Name, or an empty string for an out-of-range index. A row with no key also
    ''' gives an empty string, so the two cases look the same.
    ''' </summary>
    Public Function ItemKey(ByVal iRow As Integer) As String
        Dim sKey As String = ""

        Try
            If iRow >= 0 AndAlso iRow < mListView.Items.Count Then
                sKey = mListView.Items(iRow).Name
            End If
        Catch ex As Exception

        End Try
        Return sKey
    End Function  'ItemKey

    Public Function ItemText(ByVal iRow As Integer, ByVal iColumn As Integer) As String
        Dim sText As String = ""

        Try
            ' Both indices are range-checked, but a row can have fewer subitems than the control
            ' has columns. SubItems(iColumn) may then throw, and the Catch yields an empty string.
            If iRow >= 0 AndAlso iRow < mListView.Items.Count AndAlso
                                mListView.Columns.Count > iColumn AndAlso iColumn >= 0 Then
                sText = mListView.Items(iRow).SubItems(iColumn).Text
            End If
        Catch ex As Exception

        End Try
        Return sText
    End Function  'ItemText

    Public Function SelectedText(ByVal iColumn As Integer) As String
        Dim sText As String = ""

        Try
            ' Uses SelectedIndex, so the focused row wins over the selected rows. A result of -1
            ' (nothing focused or selected) gives an empty string.
            Dim iRow As Integer = SelectedIndex()
            If iRow >= 0 AndAlso mListView.Columns.Count > iColumn AndAlso iColumn >= 0 Then
                sText = mListView.Items(iRow).SubItems(iColumn).Text
            End If
        Catch ex As Exception

        End Try
        Return sText
    End Function  'SelectedText

    ''' <summary>
    ''' Builds one string per row by joining its subitems with sColSeparator, optionally preceded by
    ''' the header line from HeaderText at index 0. lCount returns the number of lines written, and
    ''' the result is 0 on success or -38 on error. Example: headers Name and Size, separator ",",
    ''' and one row a/1 give sItemText = {"Name,Size", "a,1"} with lCount 2.
    ''' </summary>
    Public Function AllItemText(ByRef lCount As Integer, ByRef sItemText() As String,
                                 ByVal sColSeparator As String, ByVal bIncludeHeader As Boolean) As Integer

        Dim m_oListSubItem As ListViewItem.ListViewSubItem
        Dim iCol As Integer
        Dim sTemp As String = ""

        On Error GoTo ErrorHandler

        lCount = 0
        ' One slot per row plus one for the header. With no rows and no header, the array is not
        ' resized.
        iCol = mListView.Items.Count
        If bIncludeHeader Then iCol = iCol + 1
        If iCol > 0 Then ReDim sItemText(iCol - 1)

        'load the Header Text
        If bIncludeHeader Then
            ' AllItemText takes HeaderText's code here, so a header failure (-38) skips the row
            ' loop below and is returned unchanged.
            AllItemText = HeaderText(sTemp, sColSeparator)
            If AllItemText = 0 Then
                sItemText(lCount) = sTemp
                lCount = lCount + 1
            End If
        End If

        'load all the items text
        If AllItemText = 0 Then
            With mListView
                If .Items.Count > 0 Then
                    For Each m_oListItem As ListViewItem In .Items
                        sTemp = ""
                        For Each m_oListSubItem In m_oListItem.SubItems
                            ' Joins every subitem the row has, which can be more or fewer than the
                            ' control's columns.
                            If sTemp.Length = 0 Then
                                sTemp = m_oListSubItem.Text
                            Else
                                sTemp = sTemp & sColSeparator & m_oListSubItem.Text
                            End If
                        Next
                        sItemText(lCount) = sTemp
                        lCount = lCount + 1
                    Next
                End If

            End With
        End If

ExitProcedure:
        On Error Resume Next
        Return AllItemText

ErrorHandler:
        AllItemText = -38
        Resume ExitProcedure
    End Function  'cyvevexListView.AllItemText

    ''' <summary>
    ''' Resets sHeaderText, then joins all column header texts with sColSeparator. Returns 0 on
    ''' success and -38 on error. No columns gives an empty string and 0.
    ''' </summary>
    Public Function HeaderText(ByRef sHeaderText As String, ByVal sColSeparator As String) As Integer

        Dim m_oColHeader As ColumnHeader

        On Error GoTo ErrorHandler

        sHeaderText = ""

        With mListView
            For Each m_oColHeader In .Columns
                If sHeaderText.Length > 0 Then
                    sHeaderText = sHeaderText & sColSeparator & m_oColHeader.Text
                Else
                    sHeaderText = m_oColHeader.Text
                End If
            Next
        End With

ExitProcedure:
        On Error Resume Next
        Return HeaderText

ErrorHandler:
        HeaderText = -38
        Resume ExitProcedure
    End Function  'cyvevexListView.HeaderText

    Public Sub CheckItem(ByVal sKey As String)

        On Error Resume Next

        ' An unknown key makes Items(sKey) return Nothing, and the resulting error is swallowed,
        ' so the call does nothing.
        mListView.Items(sKey).Checked = True

    End Sub

    Public Sub UncheckItem(ByVal sKey As String)
        On Error Resume Next
        mListView.Items(sKey).Checked = False
    End Sub

    Public Sub CheckAll()
        Dim m_oListItem As ListViewItem

        On Error Resume Next
        With mListView
            ' Does nothing when CheckBoxes is off, so Checked flags on a list without check boxes
            ' are left untouched.
            If .CheckBoxes Then
                For Each m_oListItem In .Items
                    m_oListItem.Checked = True
                Next
            End If
        End With
    End Sub

    Public Sub UncheckAll()
        Dim m_oListItem As ListViewItem

        On Error Resume Next
        With mListView
            If .CheckBoxes Then
                For Each m_oListItem In .Items
                    m_oListItem.Checked = False
                Next
            End If
        End With
    End Sub

    Private Sub mListView_ColumnWidthChanged(ByVal sender As Object, ByVal e As ColumnWidthChangedEventArgs) Handles mListView.ColumnWidthChanged
        ' Restores zero width if anything widens a column tagged "hidden". Setting Width raises
        ' this event again, but the Width > 0 test ends that second pass.
        If CStr(mListView.Columns(e.ColumnIndex).Tag) = "hidden" AndAlso mListView.Columns(e.ColumnIndex).Width > 0 Then
            mListView.Columns(e.ColumnIndex).Width = 0
        End If
    End Sub

    Private Sub mListView_ColumnWidthChanging(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles mListView.ColumnWidthChanging
        ' Cancels user drags on hidden columns before they take effect. The Changed handler above
        ' covers widths that change without passing through this cancel.
        If CStr(mListView.Columns(e.ColumnIndex).Tag) = "hidden" Then
            e.Cancel = True
        End If
    End Sub

    Public Sub ClearListItems()
        On Error Resume Next
        ' Removes rows only and keeps the columns, unlike Clear below.
        mListView.Items.Clear()
    End Sub
    Public Sub Clear()
        On Error Resume Next


        With mListView
            ' ListView.Clear removes both items and columns. The sorter is reset to ascending on
            ' column 0 only while sorting is enabled; otherwise it keeps its last settings.
            .Clear()
        End With
        If mbSortingEnabled Then
            mlvwColumnSorter.Order = SortOrder.Ascending
            mlvwColumnSorter.SortColumn = 0
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the header from sColumns and lWidths, clamping lColumnCount to the shorter array.
    ''' Widths from 1 to 4 are raised to 5, width 0 marks a column hidden, and the last column is
    ''' stretched to fill the control. Returns 0 on success; on error it returns -1 and removes all
    ''' columns.
    ''' </summary>
    Public Function SetColumns(ByVal lColumnCount As Integer, ByRef sColumns() As String,
                               ByRef lWidths() As Integer, Optional ByVal bRefreshOnly As Boolean = True) As Integer

        Dim iCol, iWidth, lTotWidth As Integer
        Dim sColTitle As String = ""

        On Error GoTo ErrorHandler

        'check that the input ColumnCount isn't higher  than the array size param
        If lColumnCount < 0 Then
            ' A negative count becomes 0, which after Clear leaves no columns at all.
            lColumnCount = 0
        Else
            ' For example, lColumnCount 5 with three titles and four widths clamps to 3.
            If lColumnCount > UBound(sColumns) + 1 Then lColumnCount = UBound(sColumns) + 1
            If lColumnCount > UBound(lWidths) + 1 Then lColumnCount = UBound(lWidths) + 1
        End If

        ' Also removes every row, so rows added before SetColumns are lost.
        Clear()     'clear all columns

        With mListView.Columns
            If .Count <> lColumnCount OrElse Not bRefreshOnly Then  'the columns need to be added

                lTotWidth = 0

                For iCol = 0 To lColumnCount - 1
                    sColTitle = sColumns(iCol)
                    iWidth = lWidths(iCol)
                    ' Only widths 1 to 4 are raised. Zero stays zero so the column can be hidden,
                    ' and negative values pass through unchanged.
                    If iWidth < 5 AndAlso iWidth > 0 Then iWidth = 5
                    lTotWidth = lTotWidth + iWidth
                    'adjust for last column
                    If iCol = lColumnCount - 1 Then
                        ' Example with a 300-pixel control and widths {3, 100}: 3 becomes 5 and
                        ' the total is 105. That is below 300 - 22 = 278, so the last column gets
                        ' 100 + 173 = 273 and the header fills exactly 278.
                        If lTotWidth < mListView.Width - mcWidthAllAdjust Then
                            iWidth = iWidth + (mListView.Width - mcWidthAllAdjust - lTotWidth)
                        End If
                    End If

                    .Add("", sColTitle, iWidth)
                    ' The tag is set after the stretch, so a zero-width last column that was
                    ' stretched ends up visible and untagged.
                    If iWidth = 0 Then
                        .Item(iCol).Tag = "hidden"
                    Else
                        .Item(iCol).Tag = ""
                    End If
                Next

            Else    'just refresh header text info
                For iCol = 0 To lColumnCount - 1
                    ' Renames only headers whose text differs, leaving widths and hidden tags as
                    ' they are.
                    If .Item(iCol).Text <> sColumns(iCol) Then .Item(iCol).Text = sColumns(iCol)
                Next

            End If

        End With

ExitProcedure:
        On Error Resume Next

        ' Any non-zero code means the loop stopped part way, so the partial header is removed
        ' rather than left half-built.
        If SetColumns <> 0 Then mListView.Columns.Clear()
        Return SetColumns

ErrorHandler:
        SetColumns = -1
        Resume ExitProcedure
    End Function

    Public Function AddRow(ByVal sKey As String, ByRef sColumns() As String) As Integer
        Return myAddRow(sKey, sColumns, False, False)
    End Function

    Public Function AddRow(ByVal sKey As String, ByRef sColumns() As String, ByVal bCheckOrSelectItem As Boolean) As Integer
        Return myAddRow(sKey, sColumns:=sColumns, bCheckOrSelectItem:=bCheckOrSelectItem, bFocusItem:=False)
    End Function
    Public Function AddRow(ByVal sKey As String, ByRef sColumns() As String, ByVal bCheckOrSelectItem As Boolean, ByVal bFocusItem As Boolean) As Integer
        Return myAddRow(sKey, sColumns:=sColumns, bCheckOrSelectItem:=bCheckOrSelectItem, bFocusItem:=bFocusItem)

    End Function
    ''' <summary>
    ''' Creates one ListViewItem named sKey from the whole sColumns array. Returns -1 on error and 0
    ''' otherwise, including when nothing is added. No row is added when there are no columns or
    ''' sKey is empty, and a Nothing sKey throws on Length and returns -1. Duplicate keys are not
    ''' checked, so two rows can share a Name.
    ''' </summary>
    Private Function myAddRow(ByVal sKey As String, ByRef sColumns() As String, ByVal bCheckOrSelectItem As Boolean, ByVal bFocusItem As Boolean) As Integer
        Dim iCol As Integer
        Dim oListItem As ListViewItem

        On Error GoTo ErrorHandler

        iCol = ColumnCount
        If iCol < 0 OrElse sKey.Length = 0 Then
            iCol = 0
        ElseIf iCol > UBound(sColumns) + 1 Then
            iCol = UBound(sColumns) + 1
        End If

        If iCol > 0 Then
            oListItem = New ListViewItem(sColumns)

            oListItem.Name = sKey

            If bCheckOrSelectItem Then
                ' Checks the item when the list shows check boxes, otherwise selects it.
                If Me.CheckBoxes Then oListItem.Checked = True Else oListItem.Selected = True
            End If
            ' While the sorter is attached, the new item is positioned by Compare rather than
            ' simply appended.
            Me.Items.Add(oListItem)
            If bFocusItem Then Me.FocusedItem = oListItem
        End If

ExitProcedure:
        On Error Resume Next
        Return myAddRow

ErrorHandler:
        myAddRow = -1   'problems adding row
        Resume ExitProcedure
    End Function 'myAddRow
    ''' <summary>
    ''' Overwrites a keyed row's text column by column, up to the smaller of the column count and
    ''' the sColumns length. Returns 0 on success, -2 when the key is absent or empty, and -1 on
    ''' error. Example: 3 columns and a 5-element array update the text and subitems 1 and 2 only. A
    ''' row with fewer subitems throws at SubItems(li) and returns -1, with the earlier columns
    ''' already changed.
    ''' </summary>
    Public Function UpdateRow(ByVal sKey As String, ByRef sColumns() As String,
                           Optional ByVal bSelectItem As Boolean = False) As Integer

        Dim iCol As Integer
        Dim iCounter As Integer
        Dim lMax As Integer

        On Error GoTo ErrorHandler

        If IsKeyValid(sKey) Then
            iCol = ColumnCount
            If iCol < 0 Then
                iCol = 0    'assume greater than should never be more columns than req
            ElseIf iCol > UBound(sColumns) + 1 Then
                iCol = UBound(sColumns) + 1
            End If

            If iCol > 0 Then
                With mListView.Items(sKey)
                    .Text = sColumns(0)
                    iCounter = 1
                    lMax = iCol - 1
                    For li As Integer = iCounter To lMax
                        .SubItems(li).Text = sColumns(li)
                    Next
                End With
                ' Goes through SelectRow, which also focuses the row and scrolls it into view.
                If bSelectItem Then SelectRow(sKey)
            End If
        Else
            UpdateRow = -2           'list didn't have key
        End If

ExitProcedure:
        On Error Resume Next
        Return UpdateRow

ErrorHandler:
        UpdateRow = -1
        Resume ExitProcedure
    End Function  'UpdateRow 

    Public Function SelectRow(ByVal sKey As String) As Boolean

        On Error Resume Next

        With mListView
            ' Makes the keyed row the only selection and the focused item, then scrolls it into
            ' view. An absent key returns False and leaves the selection as it was.
            If .Items.ContainsKey(sKey) Then
                'clear out anything currently selected
                .SelectedItems.Clear()
                .Items(sKey).Selected = True
                ' Focus is set along with selection so that SelectedKey and SelectedIndex, which
                ' prefer FocusedItem, report this row.
                .FocusedItem = mListView.Items(sKey)
                .Refresh()

                If .FocusedItem IsNot Nothing Then
                    .FocusedItem.EnsureVisible()
                End If
                Return True
            End If
        End With

        Return False
    End Function


    Public Sub SelectRow(ByVal iIndex As Integer)

        On Error Resume Next
        With mListView
            'clear out anything currently selected
            .SelectedItems.Clear()
            ' An out-of-range index raises an error that Resume Next steps past. The earlier
            ' SelectedItems.Clear has still taken effect, so nothing ends up selected.
            .Items(iIndex).Selected = True
            .FocusedItem = mListView.Items(iIndex)
            .Refresh()

            If .FocusedItem IsNot Nothing Then
                .FocusedItem.EnsureVisible()
            End If
        End With


    End Sub

    Public Function RemoveRowByKey(ByVal sKey As String) As Integer
        'remove the item from the list view control

        On Error GoTo ErrorHandler

        ' Returns 0 whether or not the key existed; only a thrown error gives -1.
        If IsKeyValid(sKey) Then
            mListView.Items.RemoveByKey(sKey)
        End If

ExitProcedure:
        On Error Resume Next
        Return RemoveRowByKey

ErrorHandler:
        RemoveRowByKey = -1
        Resume ExitProcedure

    End Function  'RemoveRowByKey

    Public Function IsKeyValid(ByVal sKey As String) As Boolean
        On Error Resume Next
        ' Null or empty keys are rejected before ContainsKey, which matches keys without regard to
        ' case.
        If String.IsNullOrEmpty(sKey) Then Return False
        IsKeyValid = mListView.Items.ContainsKey(sKey)
    End Function

    Public Function SelectedKey() As String
        On Error GoTo ErrorHandler

        Dim m_oListItem As ListViewItem
        Dim sKey As String

        sKey = ""

        With mListView

            ' Prefers FocusedItem and falls back to the first selected item only when nothing is
            ' focused. Returns an empty string when neither exists. In a multi-select list the
            ' focused row need not be selected.
            If .FocusedItem IsNot Nothing Then
                sKey = .FocusedItem.Name
            Else
                For Each m_oListItem In .SelectedItems

                    ' SelectedItems holds only selected items, so this takes the first one.
                    If m_oListItem.Selected Then
                        sKey = m_oListItem.Name
                        Exit For
                    End If
                Next
            End If

        End With

ExitProcedure:
        On Error Resume Next
        Return sKey

ErrorHandler:
        sKey = ""
        Resume ExitProcedure

    End Function

    Public Function SelectedIndex() As Integer
        On Error GoTo ErrorHandler

        Dim iSel As Integer = -1

        Dim m_oListItem As ListViewItem

        With mListView
            ' Same precedence as SelectedKey but returns the row index, or -1 when nothing is
            ' focused or selected.
            If .FocusedItem IsNot Nothing Then
                iSel = .FocusedItem.Index
            Else
                For Each m_oListItem In .SelectedItems
                    If m_oListItem.Selected Then
                        iSel = m_oListItem.Index
                        Exit For
                    End If
                Next
            End If
        End With

ExitProcedure:
        On Error Resume Next
        Return iSel

ErrorHandler:
        iSel = -1
        Resume ExitProcedure

    End Function  'SelectedIndex

    Public Sub RemoveRowByIndex(index As Integer)
        'remove the item from the list view control

        Try
            ' Out-of-range indexes are ignored without error.
            If index >= 0 AndAlso index < mListView.Items.Count Then
                mListView.Items.RemoveAt(index)
            End If
        Catch
        End Try

    End Sub  'RemoveRowByIndex


    Public Function RowKey(ByVal lIndex As Integer) As String

        On Error GoTo ErrorHandler

        Dim sKey As String
        sKey = ""

        With mListView
            ' Behaves the same as ItemKey.
            If lIndex >= 0 AndAlso lIndex < .Items.Count Then
                sKey = .Items.Item(lIndex).Name
            End If
        End With

ExitProcedure:
        On Error Resume Next
        Return sKey

ErrorHandler:
        sKey = ""
        Resume ExitProcedure

    End Function  'RowKey

    Public Function RowIndex(ByVal sKey As String) As Integer
        'return the item index for the passed key

        On Error GoTo ErrorHandler

        Dim lRow As Integer
        lRow = -1

        ' Returns -1 for an unknown key or on error.
        If mListView.Items.ContainsKey(sKey) Then
            lRow = mListView.Items.Item(sKey).Index
        End If

ExitProcedure:
        On Error Resume Next
        Return lRow

ErrorHandler:
        lRow = -1
        Resume ExitProcedure
    End Function  'RowIndex

    Public Function ListCount() As Integer

        On Error GoTo ErrorHandler

        Dim iTemp As Integer

        ' Returns -1 only if reading Items.Count throws; otherwise it matches RowCount.
        iTemp = mListView.Items.Count

ExitProcedure:
        On Error Resume Next
        Return iTemp

ErrorHandler:
        iTemp = -1
        Resume ExitProcedure
    End Function

    Public Sub MaximizeColumn(Optional ByVal lColumn As Integer = -1)

        ' Widens one column so all columns together fill the control width less mcWidthAllAdjust.
        ' lColumn defaults to the last column, and any out-of-range value also picks the last.
        ' Nothing changes when the columns already fill or exceed that width.
        On Error Resume Next

        Dim i As Integer
        Dim lTotWidth, lCount As Integer

        With mListView.Columns
            lCount = mListView.Columns.Count
            If lCount > 0 Then
                'redefined column (if exists)
                If lColumn < 0 OrElse lColumn >= lCount Then lColumn = lCount Else lColumn = lColumn + 1

                lTotWidth = 0

                For i = 0 To lCount - 1
                    lTotWidth = lTotWidth + .Item(i).Width
                Next
                ' Example: a 400-pixel control with columns 100 and 150 totals 250, below 378, so
                ' the chosen column grows by 128.
                If lTotWidth < mListView.Width - mcWidthAllAdjust Then
                    lColumn = lColumn - 1
                    .Item(lColumn).Width = .Item(lColumn).Width + (mListView.Width - mcWidthAllAdjust) - lTotWidth
                End If

            End If
        End With
    End Sub

    Private Sub mListView_ColumnClick(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles mListView.ColumnClick
        'sort
        On Error Resume Next

        ' The sort runs before the event is raised, so listeners read rows in their new order.
        ' With sorting disabled, the click only raises the event.
        If mbSortingEnabled Then SortBy(e.Column)
        RaiseEvent ColumnClick(Me, e)

    End Sub  'cyvevexListView.mListView_ColumnClick

    Public Sub SortBy(ByVal lColumn As Integer)

        On Error Resume Next

        ' The direction alternates across all columns, not per column, so switching columns
        ' continues the alternation. From the initial None state, the first call sorts descending,
        ' then ascending, then descending again.
        With mlvwColumnSorter
            .SortColumn = lColumn           'Set the column to sort by.
            .ToggleOrder()                  'Reverse the current sort direction for this column.
        End With

        mListView.Sort()

    End Sub  'cyvevexListView.SortBy

    Public Sub SortBy(ByVal lColumn As Integer, ByVal bAscending As Boolean)

        On Error Resume Next

        ' Sets the direction explicitly, so a later toggle continues from this state.
        With mlvwColumnSorter
            .SortColumn = lColumn           'Set the column to sort by.
            If bAscending Then
                .Order = SortOrder.Ascending
            Else
                .Order = SortOrder.Descending
            End If
        End With
        mListView.Sort()

    End Sub  'cyvevexListView.SortBy

    Private Sub mListView_ItemSelectionChanged(ByVal sender As Object,
                                 ByVal e As ListViewItemSelectionChangedEventArgs) Handles mListView.ItemSelectionChanged
        ' In single-select mode this keeps FocusedItem on the selected row, so SelectedKey and
        ' SelectedIndex match the selection after mouse or keyboard changes.
        If Not mListView.MultiSelect AndAlso mListView.SelectedItems IsNot Nothing AndAlso mListView.SelectedItems.Count > 0 Then
            'ListView.FocusedItem gets/sets the ListViewItem that has the focus.
            'The specified item does not really have input focus
            'rather, it is marked as the item that will get input focus when and if the ListView gets input focus.
            mListView.FocusedItem = mListView.SelectedItems(0)
        End If
    End Sub  'cyvevexListView.mListView_ItemSelectionChanged


    '-----------------------------------------------------------------------
    '
    '                    Class ListViewColumnSorter
    '
    '           This class is an implementation of the 'IComparer' interface.
    '-----------------------------------------------------------------------


    Public Class ListViewColumnSorter
        Implements System.Collections.IComparer

        ' Specify the default sort parameters; determines how the columns are sorted
        Private mColumnToSort As Integer = 0                          ' Specify the column to be sorted
        ''' <summary>
        ''' Stays None until a SortBy call or an Order assignment. While it is None, Compare treats
        ''' every pair as equal.
        ''' </summary>
        Private mOrderOfSort As SortOrder = SortOrder.None            ' Specify the order in which to sort (i.e. 'Ascending').
        ''' <summary>
        ''' Compares using the current culture's case-insensitive string ordering.
        ''' </summary>
        Private mObjectCompare As System.Collections.CaseInsensitiveComparer                       ' Case insensitive Compare object  

        ' Class constructor.  Initializes various elements
        Public Sub New()
            ' Initialize the CaseInsensitiveComparer object
            mObjectCompare = New System.Collections.CaseInsensitiveComparer()
        End Sub  'ListViewColumnSorter.New

        ' This method is inherited from the IComparer interface. It compares the two passed objects and
        ' returns an integer value representing the comparison.
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            'this function can be very expensive if selected column and sort order match last sort
            'this is why the .Sort method is called only when a change to the sort order may be warranted
            Dim giListX, giListY As ListViewItem
            ' Compares the texts at SortColumn as strings, so numbers sort by characters: in
            ' ascending order "10" comes before "9" because "1" is less than "9".
            Dim iCompareResult, giListResult As Integer

            ' Cast the objects to be compared to ListViewItem objects
            giListX = CType(x, ListViewItem)
            giListY = CType(y, ListViewItem)

            ' Compare the two items
            iCompareResult = mObjectCompare.Compare(giListX.SubItems.Item(mColumnToSort).Text, giListY.SubItems.Item(mColumnToSort).Text)

            ' Calculate correct return value based on object comparison
            If mOrderOfSort = SortOrder.Ascending Then
                ' Ascending sort is selected
                giListResult = iCompareResult

            ElseIf mOrderOfSort = SortOrder.Descending Then
                ' Descending sort is selected, return negative result of compare operation
                giListResult = (-iCompareResult)
            Else
                ' Return '0' to indicate they are equal
                giListResult = 0
            End If
            Return giListResult

        End Function  'ListViewColumnSorter.Compare

        Public Property SortColumn() As Integer
            ' Gets or sets the number of the column to which to apply the sorting operation (Defaults to '0').
            Get
                Return mColumnToSort
            End Get
            Set(ByVal Value As Integer)
                mColumnToSort = Value
            End Set
        End Property

        Public Sub ToggleOrder()
            ' Reverse the current sort direction for this column.
            If mOrderOfSort = SortOrder.Descending Then
                ' Any state other than Descending, including None, becomes Descending.
                mOrderOfSort = SortOrder.Ascending
            Else
                mOrderOfSort = SortOrder.Descending
            End If

        End Sub

        Public Property Order() As SortOrder
            ' Gets or sets the order of sorting to use (i.e. 'Ascending').
            Get
                Return mOrderOfSort
            End Get
            Set(ByVal Value As SortOrder)
                mOrderOfSort = Value
            End Set
        End Property

    End Class  'ListViewColumnSorter

End Class 'cyvevexListView
End Namespace
