' Lets the user pair each column of an import file with a target import field, previewing one file
' record at a time in rblvwFileRecord. SetupForm must run first: it checks the file, fetches the
' saved contact import formats from the API into mFieldMappings, parses the file with
' Import.FileParser, shows the first record and fills the format, field and mapping lists. Each
' grid row holds a hidden field ID, that record's value and the field name. Record navigation
' rewrites only the value column, while field clicks and saved mappings rewrite the other two.
' Saved mappings are added, updated and deleted through the API, and a successful save refetches
' the list. The Next, Back and Cancel buttons set flags and hide the form, so the caller can then
' read Canceled, BackPressed, SkipHeader and GetFieldIDsFromForm.
Option Strict On

Namespace QUAVABEX
Public Class ImportMappingsFormApi

    ''' <summary>
    ''' Set only by btnNext, and only after every check there passes; together with mbBackPressed it
    ''' decides Canceled.
    ''' </summary>
    Private mbOKPressed As Boolean
    ''' <summary>
    ''' Set by btnBack and cleared by the Next and Cancel handlers.
    ''' </summary>
    Private mbBackPressed As Boolean
    ''' <summary>
    ''' Stays empty unless SetupForm found the file; it is the path that picReload rereads and
    ''' FileInUse tests.
    ''' </summary>
    Private msFileName As String
    ''' <summary>
    ''' Parser that holds the loaded file and its current record position; it is Nothing until
    ''' SetupForm reaches LoadFileRecords and is replaced again by picReload.
    ''' </summary>
    Private mFileRecords As Import.FileParser
    ''' <summary>
    ''' Candidate target fields supplied by the caller; saved and default field IDs are matched
    ''' against it case-insensitively.
    ''' </summary>
    Private mImportFieldList As List(Of Import.ImportFieldListItem)
    ''' <summary>
    ''' Copied from chkSkipHeader only when Next succeeds, so the caller sees the state of the box
    ''' at the moment the mapping was accepted.
    ''' </summary>
    Private mbSkipHeader As Boolean
    ''' <summary>
    ''' Saved import formats from the API; it is Nothing after a failed fetch, which the mapping
    ''' handlers check for before using it.
    ''' </summary>
    Private mFieldMappings As List(Of DorvaZa.ImportFormat.ImportFormatItem)
    ''' <summary>
    ''' Item key of the "&lt;Remove Field&gt;" entry; a field click with this key clears a row's
    ''' mapping instead of setting one.
    ''' </summary>
    Private Const mRemoveID As String = "remove"

    ''' <summary>
    ''' Reset at the start of most operations and filled with a message or exception text when one
    ''' fails; the handlers append it to their message boxes.
    ''' </summary>
    Public Property ErrorDescription As String

    Public ReadOnly Property Canceled As Boolean
        Get
            ' True unless Next or Back was the last button to succeed, since btnCancel clears both
            ' flags.
            Return Not (mbOKPressed Or mbBackPressed)
        End Get
    End Property

    Public ReadOnly Property BackPressed As Boolean
        Get
            Return mbBackPressed
        End Get
    End Property

    Public ReadOnly Property FileName As String
        Get
            Return msFileName
        End Get
    End Property

    Public ReadOnly Property SkipHeader As Boolean
        Get
            Return mbSkipHeader
        End Get
    End Property

    Public ReadOnly Property FileType As Import.FileParser.FileTypeEnum
        Get
            ' Reads the parser's current type, which cboFormat may have changed since SetupForm;
            ' it needs mFileRecords to be loaded first.
            Return mFileRecords.FileType
        End Get
    End Property

#Region " Public Methods "

    ''' <summary>
    ''' Returns one entry per grid row in row order, with a blank string for unmapped rows, so index
    ''' i stays aligned with value i of each record; for example, rows mapped to A, to nothing and
    ''' to B give {"A","","B"}. Success leaves the function's default return of 0, and an exception
    ''' gives -144.
    ''' </summary>
    Public Function GetFieldIDsFromForm(ByRef sFieldIDs() As String) As Integer
        Try
            ErrorDescription = ""

            With rblvwFileRecord
                ' ReDim to Count - 1 sizes the array to exactly Items.Count elements, so a grid
                ' with zero rows yields an empty array.
                ReDim sFieldIDs(.Items.Count - 1)
                For i As Integer = 0 To .Items.Count - 1
                    sFieldIDs(i) = ""

                    Dim sCell As String
                    sCell = .ItemText(i, 0)
                    ' IDs made only of whitespace stay blank, so they count as unmapped.
                    If Not String.IsNullOrWhiteSpace(sCell) Then
                        sFieldIDs(i) = sCell
                    End If
                Next
            End With

        Catch ex As Exception
            GetFieldIDsFromForm = -144
            ErrorDescription = ex.ToString
        End Try
    End Function

    ''' <summary>
    ''' Runs its steps in order, each gated on iReply still being 0: input checks, saved mapping
    ''' fetch, grid columns, file parsing, first record, then the list controls and default IDs. The
    ''' first failure skips the rest and is returned as a negative code with ErrorDescription set; 0
    ''' means the form is ready to show.
    ''' </summary>
    Public Function SetupForm(uParentForm As Form,
                              sFile As String,
                              uImportFieldList As List(Of Import.ImportFieldListItem),
                              Optional iFileType As Import.FileParser.FileTypeEnum = Import.FileParser.FileTypeEnum.Unknown,
                              Optional bSkipHeader As Boolean = False,
                              Optional sDefaultImportFieldIDs As String() = Nothing) As Integer
        Try

            Dim iReply As Integer
            Dim sRecord As String()

            ErrorDescription = ""
            ' Cleared so that a failed setup leaves no file name or accepted state from an earlier
            ' use of the form.
            msFileName = ""
            mbOKPressed = False
            Me.Icon = My.Resources.ico101
            ' Sorting stays off so that row i keeps lining up with value i of each record and with
            ' index i of the saved field IDs.
            rblvwFileRecord.SortingEnabled = False

            ' iReply starts at 0, so only these two checks and the later calls can make it
            ' non-zero.
            If Not IO.File.Exists(sFile) Then
                iReply = -811
                ErrorDescription = "The file does not exist."
            ElseIf uImportFieldList Is Nothing Then
                iReply = -814
                ErrorDescription = "ImportFieldList is null"
            Else
                mImportFieldList = uImportFieldList
                msFileName = sFile
                Me.Text = Me.Text & " - " & IO.Path.GetFileName(sFile)
            End If

            If iReply = 0 Then
                ' The saved mappings are fetched before the file is parsed, so an API failure
                ' (-101, -102 or -454) stops setup without loading the file.
                iReply = GetSavedFieldMappingsFromDB()
            End If

            If iReply = 0 Then
                RecordListViewColumnHeader()
                iReply = LoadFileRecords(iFileType)
                If iReply = 0 Then
                    ' GetFirstRecord may give Nothing, which CopyRecordToForm reports as -44 with
                    ' "There is no record to load".
                    sRecord = mFileRecords.GetFirstRecord
                    iReply = CopyRecordToForm(sRecord)
                End If
            End If

            If iReply = 0 Then
                LoadFileFormatComboBox()
                LoadImportFieldListBox()
                ' LoadMappingsComboBox selects under its ignore flag, so no saved mapping is
                ' applied to the grid automatically; only the default IDs below are.
                LoadMappingsComboBox()
                chkSkipHeader.Checked = bSkipHeader

                ' Default IDs are applied by position, capped at the row count; for example, five
                ' IDs and three rows apply only the first three. An empty array has an upper bound
                ' of -1, so the loop does not run. IDs not found in mImportFieldList leave that
                ' row as loaded.
                If sDefaultImportFieldIDs IsNot Nothing Then
                    With rblvwFileRecord
                        Dim iNumber As Integer = sDefaultImportFieldIDs.GetUpperBound(0)
                        If iNumber >= .Items.Count Then iNumber = .Items.Count - 1

                        For i As Integer = 0 To iNumber
                            Dim sFieldID As String = sDefaultImportFieldIDs(i)
                            Dim impField As Import.ImportFieldListItem =
                                mImportFieldList.Find(Function(p) p.FieldID.Equals(sFieldID, StringComparison.OrdinalIgnoreCase))
                            If impField IsNot Nothing Then
                                ' The value column is read back and passed through, so only the ID
                                ' and name columns change.
                                .UpdateRow(.RowKey(i), {impField.FieldID, .ItemText(i, 1), impField.FieldName}, False)
                            End If
                        Next
                    End With
                End If
                Me.Height = uParentForm.Height
            End If

            ' An exception anywhere in the steps above returns -44 with the exception text
            ' instead.
            SetupForm = iReply

        Catch ex As Exception
            SetupForm = -44
            ErrorDescription = ex.ToString
        End Try
    End Function

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Creates a fresh parser on each call, so no record position from an earlier load carries
    ''' over; it returns LoadFile's code and copies its error text on failure.
    ''' </summary>
    Private Function LoadFileRecords(iFileType As Import.FileParser.FileTypeEnum) As Integer
        mFileRecords = New Import.FileParser
        mFileRecords.FileName = msFileName
        mFileRecords.FileType = iFileType

        LoadFileRecords = mFileRecords.LoadFile()
        If LoadFileRecords <> 0 Then
            ErrorDescription = mFileRecords.ErrorDescription
        End If
    End Function

    ''' <summary>
    ''' Raised while cboFormat is being filled, so setting SelectedIndex does not clear and reparse
    ''' the grid through cboFormat_SelectedIndexChanged.
    ''' </summary>
    Private mIgnoreFormatChange As Boolean = False

    ''' <summary>
    ''' The item data 0, 1 and 2 are cast directly to FileTypeEnum by the change handler and
    ''' picReload, and translated to the API file types by the save and update handlers. Any parser
    ''' type other than Comma or AcceleratorText is shown as tab separated.
    ''' </summary>
    Private Sub LoadFileFormatComboBox()
        mIgnoreFormatChange = True
        With cboFormat.Items
            .Clear()
            .Add(New AccListBoxItem("Tab Separated", 0))
            .Add(New AccListBoxItem("Comma (CSV) Separated", 1))
            .Add(New AccListBoxItem("Accelerator Text", 2))
            If mFileRecords.FileType = Import.FileParser.FileTypeEnum.Comma Then
                cboFormat.SelectedIndex = 1
            ElseIf mFileRecords.FileType = Import.FileParser.FileTypeEnum.AcceleratorText Then
                cboFormat.SelectedIndex = 2
            Else
                cboFormat.SelectedIndex = 0
            End If
        End With
        mIgnoreFormatChange = False
    End Sub

    Private Sub LoadImportFieldListBox()
        With lstImportFields.Items
            .Clear()
            ' The remove entry is always first, followed by the caller's fields in list order.
            .Add(New AccListBoxItem("<Remove Field>", mRemoveID))
            For Each f As QUAVABEX.Import.ImportFieldListItem In mImportFieldList
                .Add(New AccListBoxItem(f.FieldName, f.FieldID))
            Next
        End With
    End Sub

    ''' <summary>
    ''' Fetches the contact import formats for the current API session. Success leaves the default
    ''' return of 0; an HTTP failure gives -101, denied permission -102 and an exception -454.
    ''' mFieldMappings is cleared first, so any failure leaves it Nothing.
    ''' </summary>
    Private Function GetSavedFieldMappingsFromDB() As Integer
        Try
            ErrorDescription = ""
            mFieldMappings = Nothing

            Dim oGetListReq As New DorvaZa.ImportFormat.GetListRequest() With {
                .aid = gApiAid,
                .sid = gApiSid,
                .tzid = TimeZoneInfo.Local.Id,
                .ImportType = DorvaZa.Constants.ImportFormat.ImportType_Enum.Contact ' contact imports
            }
            Dim oGetListClient As New OaApiClient.ImportFormat.GetList(gApiHttpClient)

            ' A non-zero DoAction result is taken as a transport failure, and its HttpError
            ' message becomes the error text.
            If oGetListClient.DoAction(oGetListReq) <> 0 Then
                GetSavedFieldMappingsFromDB = -101
                ErrorDescription = oGetListClient.HttpError.Message
                Exit Function
            End If

            Dim oGetListRes = oGetListClient.ResultObject

            If oGetListRes.PermissionDenied Then
                GetSavedFieldMappingsFromDB = -102
                ErrorDescription = "Permission denied"
                Exit Function
            End If

            mFieldMappings = oGetListRes.ImportFormats

        Catch ex As Exception
            GetSavedFieldMappingsFromDB = -454
            ErrorDescription = ex.ToString
        End Try
    End Function

    ''' <summary>
    ''' Raised while cboMappings is being rebuilt, so selecting an entry here does not overwrite the
    ''' grid through cboMappings_SelectedIndexChanged.
    ''' </summary>
    Private mbIgnoreMappingsChange As Boolean = False

    ''' <summary>
    ''' When there are no saved formats the combo is left empty with no selection. Otherwise it gets
    ''' a blank entry at index 0, then one entry per format, and selects the format whose ImportID
    ''' equals sImportID, or the blank entry if none does; for example, a match on the second format
    ''' selects index 2.
    ''' </summary>
    Private Sub LoadMappingsComboBox(Optional sImportID As String = "")
        mbIgnoreMappingsChange = True

        With cboMappings.Items
            .Clear()

            ' When mFieldMappings is Nothing the null-conditional comparison yields Nothing, which
            ' If treats as False.
            If mFieldMappings?.Count > 0 Then
                Dim iSelectIndex As Integer = 0

                ' The blank entry's key is an empty string, so choosing it makes the change
                ' handler find no format and clear every mapping.
                .Add(New AccListBoxItem("", ""))

                For Each oMapping As DorvaZa.ImportFormat.ImportFormatItem In mFieldMappings
                    .Add(New AccListBoxItem(oMapping.FormatName, oMapping.ImportID))
                    If oMapping.ImportID = sImportID Then
                        iSelectIndex = .Count - 1
                    End If
                Next

                cboMappings.SelectedIndex = iSelectIndex
            End If
        End With

        mbIgnoreMappingsChange = False
    End Sub

    ''' <summary>
    ''' Column 0 has width 0, so the field ID is hidden but still readable through ItemText(i, 0);
    ''' for example, a list 600 wide gives widths of 0, 300 and 296.
    ''' </summary>
    Private Function RecordListViewColumnHeader() As Integer
        Dim sHeader(2) As String
        Dim iWidth(2) As Integer

        sHeader(0) = "FieldID"
        sHeader(1) = "Contact Data"
        sHeader(2) = "Field Name"
        iWidth(0) = 0
        iWidth(1) = rblvwFileRecord.Width \ 2
        iWidth(2) = iWidth(1) - 4
        RecordListViewColumnHeader = rblvwFileRecord.SetColumns(3, sHeader, iWidth, True)
    End Function

#End Region

#Region " Form buttons and events "

    ''' <summary>
    ''' Puts one record's values into column 1 while keeping each row's ID and name, so the current
    ''' mapping survives moving between records. Success leaves the default return of 0; a Nothing
    ''' record gives -44 and an exception -45.
    ''' </summary>
    Private Function CopyRecordToForm(sValues() As String) As Integer
        ' Layout is suspended before the Try and resumed after it, so ResumeLayout runs even when
        ' an exception is caught.
        rblvwFileRecord.SuspendLayout()
        Try
            If sValues Is Nothing Then
                CopyRecordToForm = -44
                ErrorDescription = "There is no record to load"
            Else
                rblvwFileRecord.BeginUpdate()
                With rblvwFileRecord
                    Dim iUbound As Integer = sValues.GetUpperBound(0)
                    For i As Integer = 0 To iUbound
                        ' Existing rows keep their mapping; a record longer than the grid adds
                        ' rows keyed by their index. For example, with three rows a five-value
                        ' record updates rows 0 to 2 and adds rows "3" and "4".
                        If .Items.Count > i Then
                            Dim sFieldID As String = .ItemText(i, 0)
                            Dim sFieldName As String = .ItemText(i, 2)
                            .UpdateRow(.RowKey(i), New String() {sFieldID, sValues(i), sFieldName}, False)
                        Else
                            .AddRow(i.ToString, New String() {"", sValues(i), ""})
                        End If
                    Next

                    ' A record shorter than the grid blanks the value of the extra rows but keeps
                    ' their mapping; for example, two values on three rows clear the value of row
                    ' 2 only.
                    For i As Integer = sValues.GetUpperBound(0) + 1 To .Items.Count - 1
                        Dim sFieldID As String = .ItemText(i, 0)
                        Dim sFieldName As String = .ItemText(i, 2)
                        .UpdateRow(.RowKey(i), New String() {sFieldID, "", sFieldName}, False)
                    Next

                    If .Items.Count > 0 Then
                        ' Row 0 is selected so that a field click has a target row straight away.
                        .SelectRow(0)
                    End If
                End With
                rblvwFileRecord.EndUpdate()
            End If

            If mFileRecords IsNot Nothing Then
                ' The Next Record button is disabled at the end of the file; this also runs when
                ' the record was Nothing.
                btnNextRecord.Enabled = Not mFileRecords.IsEndOfRecords
            End If

        Catch ex As Exception
            CopyRecordToForm = -45
            ErrorDescription = ex.ToString
        End Try
        rblvwFileRecord.ResumeLayout()
    End Function

    ''' <summary>
    ''' Restarts the preview at the first record; the mappings are kept because CopyRecordToForm
    ''' changes only the value column.
    ''' </summary>
    Private Sub btnFirstRecord_Click(sender As Object, e As EventArgs) Handles btnFirstRecord.Click
        Try
            Dim sRecord As String() = mFileRecords.GetFirstRecord

            ErrorDescription = ""
            If CopyRecordToForm(sRecord) <> 0 Then
                oaMsgBox(Me, "Unable to get the first record: " & ErrorDescription, "")
            End If

        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
        End Try
    End Sub

    Private Sub btnNextRecord_Click(sender As Object, e As EventArgs) Handles btnNextRecord.Click
        Try
            ' Guards against reading past the end even though CopyRecordToForm also disables the
            ' button there.
            If Not mFileRecords.IsEndOfRecords Then
                Dim sRecord As String() = mFileRecords.GetNextRecord

                ErrorDescription = ""

                If CopyRecordToForm(sRecord) <> 0 Then
                    oaMsgBox(Me, "Unable to get the next record: " & ErrorDescription, "")
                End If
            End If

        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
        End Try
    End Sub


    ''' <summary>
    ''' Changing the format removes all grid rows first, so mappings and any extra rows are
    ''' discarded. The existing parser then splits the file again under the new type, starting from
    ''' the first record, without rereading it from disk.
    ''' </summary>
    Private Sub cboFormat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFormat.SelectedIndexChanged
        Try
            If Not mIgnoreFormatChange Then
                rblvwFileRecord.ClearListItems()
                ' This cast relies on the item data set in LoadFileFormatComboBox matching the
                ' enum's values.
                mFileRecords.FileType = CType(DirectCast(cboFormat.SelectedItem, AccListBoxItem).ItemData, Import.FileParser.FileTypeEnum)
                Dim sRecord As String() = mFileRecords.GetFirstRecord

                ErrorDescription = ""
                If CopyRecordToForm(sRecord) <> 0 Then
                    oaMsgBox(Me, "Unable to load the record: " & ErrorDescription, "")
                End If
            End If

        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
        End Try
    End Sub

    ''' <summary>
    ''' Assigns the clicked import field to the selected grid row, or clears it for "&lt;Remove
    ''' Field&gt;", keeping the row's value. Both a row and a field must be selected. The same field
    ''' may be put on several rows here; only custom fields are checked for repeats, when Next is
    ''' pressed.
    ''' </summary>
    Private Sub lstImportFields_Click(sender As Object, e As EventArgs) Handles lstImportFields.Click
        Try
            If rblvwFileRecord.SelectedIndex >= 0 AndAlso lstImportFields.SelectedItem IsNot Nothing Then
                With rblvwFileRecord
                    Dim oItemSelected As AccListBoxItem = DirectCast(lstImportFields.SelectedItem, AccListBoxItem)
                    If Not String.IsNullOrWhiteSpace(oItemSelected.ItemKey) Then
                        Dim sContactFieldData As String = .SelectedText(1)
                        If oItemSelected.ItemKey = mRemoveID Then
                            .UpdateRow(.SelectedKey, {"", sContactFieldData, ""}, False)
                        Else
                            .UpdateRow(.SelectedKey, {oItemSelected.ItemKey, sContactFieldData, oItemSelected.ItemString}, False)
                        End If
                    End If
                End With
            End If

        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
        End Try
    End Sub


    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Clearing both flags makes Canceled true; Hide rather than Close keeps the form's state
        ' readable by the caller.
        mbBackPressed = False
        mbOKPressed = False
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Checks in order: that at least one row is mapped, that no custom field is mapped twice, and
    ''' that the file is not locked. CustomFieldsOK shows its own message, so sMsg stays empty in
    ''' that case. Only when every check passes are SkipHeader and the accepted flag stored and the
    ''' form hidden.
    ''' </summary>
    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        Try
            Dim sMsg As String = ""

            If Not IsAtLeastOneMapped() Then
                sMsg = "You must map at least one field."
            ElseIf CustomFieldsOK(True) Then
                If FileInUse(msFileName) Then
                    sMsg = "The file is being used by another application: " & Environment.NewLine & _
                            msFileName & Environment.NewLine & _
                            "Close the file in the other application and try again."
                Else
                    mbSkipHeader = chkSkipHeader.Checked
                    mbBackPressed = False
                    mbOKPressed = True
                    Me.Hide()
                End If
            End If

            If sMsg.Length > 0 Then
                oaMsgBox(Me, sMsg, "")
            End If

        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
        End Try
    End Sub

    ''' <summary>
    ''' Uses an ordinal set of IDs starting with "Custom_" and returns False at the first repeat;
    ''' other fields may appear any number of times. For example, if rows 1 and 4 both hold the same
    ''' custom ID, the Add for row 4 fails and the message names row 4's field.
    ''' </summary>
    Private Function CustomFieldsOK(bDoMsg As Boolean) As Boolean
        With rblvwFileRecord
            Dim sCustomFieldsMapped As New HashSet(Of String)(StringComparer.Ordinal)
            For iRow As Integer = 0 To .Items.Count - 1
                Dim sFieldID As String = .ItemText(iRow, 0)
                If Not String.IsNullOrWhiteSpace(sFieldID) Then
                    If sFieldID.StartsWith("Custom_") Then
                        If Not sCustomFieldsMapped.Add(sFieldID) Then
                            If bDoMsg Then
                                Dim sFieldName As String = .ItemText(iRow, 2)
                                oaMsgBox(Me, String.Format("You can't map a custom field more than once. The field '{0}' is mapped more than once.", sFieldName), "")
                            End If
                            Return False
                        End If
                    End If
                End If
            Next
        End With
        Return True
    End Function

    ''' <summary>
    ''' Opens the file for reading with FileShare.None, which fails if another handle is open. Any
    ''' exception, including a missing file or denied access, is reported as True. A successful open
    ''' is closed at once and gives False.
    ''' </summary>
    Private Function FileInUse(sFileName As String) As Boolean
        Try
            Dim fIO As IO.FileStream
            fIO = IO.File.Open(sFileName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None)
            fIO.Close()
            fIO.Dispose()
            Return False
        Catch
        End Try
        Return True
    End Function

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        ' Back leaves Canceled False and BackPressed True, so the caller can tell it apart from
        ' acceptance.
        mbBackPressed = True
        mbOKPressed = False
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Stops at the first row with a non-blank field ID; an empty grid gives False.
    ''' </summary>
    Private Function IsAtLeastOneMapped() As Boolean
        With rblvwFileRecord
            For i As Integer = 0 To .Items.Count - 1
                If Not String.IsNullOrWhiteSpace(.ItemText(i, 0)) Then
                    Return True
                End If
            Next
        End With
        Return False
    End Function

#End Region

    ''' <summary>
    ''' Applies the chosen saved mapping to the grid by position. It returns at once while the combo
    ''' is being filled, when nothing is selected, or when no mappings were loaded.
    ''' </summary>
    Private Sub cboMappings_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMappings.SelectedIndexChanged
        Try
            If mbIgnoreMappingsChange Then
                Exit Sub
            ElseIf cboMappings.SelectedItem Is Nothing Then
                Exit Sub
            ElseIf mFieldMappings Is Nothing Then
                Exit Sub
            End If

            Dim aliSelected As AccListBoxItem = DirectCast(cboMappings.SelectedItem, AccListBoxItem)
            Dim oMapping As DorvaZa.ImportFormat.ImportFormatItem =
                mFieldMappings.Find(Function(p) p.ImportID = aliSelected.ItemKey)

            ' No format has this key, as with the blank entry, so every row loses its ID and name
            ' but keeps its value.
            If oMapping Is Nothing Then
                ' nothing selected
                rblvwFileRecord.BeginLoading()
                With rblvwFileRecord
                    For i As Integer = 0 To .RowCount - 1
                        Dim sImportField As String = .ItemText(i, 1)
                        .UpdateRow(.RowKey(i), {"", sImportField, ""}, False)
                    Next
                End With
                rblvwFileRecord.EndLoading()
            ElseIf oMapping.FieldIDs?.Count > 0 Then
                rblvwFileRecord.BeginLoading()
                With rblvwFileRecord
                    For i As Integer = 0 To oMapping.FieldIDs.Count - 1
                        Dim sFieldID As String = oMapping.FieldIDs(i)

                        Dim sListFieldID As String = ""
                        Dim sListFieldName As String = ""

                        ' Saved IDs are matched case-insensitively and replaced by the list's own
                        ' spelling; an ID that is blank or not in mImportFieldList leaves that row
                        ' unmapped.
                        If Not String.IsNullOrWhiteSpace(sFieldID) Then
                            For Each oFld As QUAVABEX.Import.ImportFieldListItem In mImportFieldList
                                If oFld.FieldID.Equals(sFieldID, StringComparison.OrdinalIgnoreCase) Then
                                    sListFieldID = oFld.FieldID
                                    sListFieldName = oFld.FieldName
                                    Exit For
                                End If
                            Next
                        End If

                        ' When the format has more IDs than there are rows, rows are added with an
                        ' empty value and the index as key.
                        If .Items.Count > i Then
                            Dim sImportField As String = .ItemText(i, 1)
                            .UpdateRow(.RowKey(i), {sListFieldID, sImportField, sListFieldName}, False)
                        Else
                            .AddRow(i.ToString, {sListFieldID, "", sListFieldName})
                        End If
                    Next

                    ' When it has fewer, the remaining rows are cleared; for example, three IDs on
                    ' five rows clear rows 3 and 4.
                    If oMapping.FieldIDs.Count < .RowCount Then
                        Dim iIndex = oMapping.FieldIDs.Count
                        For i As Integer = iIndex To .RowCount - 1
                            Dim sImportField As String = .ItemText(i, 1)
                            .UpdateRow(.RowKey(i), {"", sImportField, ""}, False)
                        Next
                    End If

                    If .Items.Count > 0 Then
                        .SelectRow(0)
                    End If

                    ' The format's stored skip header setting replaces the box's current state.
                    chkSkipHeader.Checked = oMapping.SkipHeader
                End With
                rblvwFileRecord.EndLoading()
            End If

        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
        End Try
    End Sub

    ''' <summary>
    ''' Saves the grid as a new named format. A cancelled prompt (-143) or blank name (-144) sets no
    ''' message, so they end silently. On success the formats are refetched and the new one
    ''' selected.
    ''' </summary>
    Private Sub btnSaveMapping_Click(sender As Object, e As EventArgs) Handles btnSaveMapping.Click
        Dim iReply As Integer
        Dim sMappingName As String = ""
        Dim sMsg As String = ""

        Try
            Const sTitle As String = "New Import Field Mapping"
            Const sPrompt As String = "Enter the name for the new field mapping."

            If InBoxNew(sTitle, sPrompt, "", 80, sMappingName, Nothing, False) Then
                If String.IsNullOrWhiteSpace(sMappingName) Then
                    iReply = -144
                Else
                    sMappingName = sMappingName.Trim
                End If
            Else
                iReply = -143
            End If

            Dim sFieldIDs() As String = Nothing
            If iReply = 0 Then
                iReply = GetFieldIDsFromForm(sFieldIDs)
                If iReply <> 0 Then
                    sMsg = ErrorDescription
                End If
            End If

            Dim sImportID As String = Nothing
            If iReply = 0 Then
                Dim iFileType As Integer
                Dim oFileType As AccListBoxItem = DirectCast(cboFormat.SelectedItem, AccListBoxItem)
                ' Translates the combo's item data to the API file type: CSV 1 becomes 2,
                ' Accelerator Text 2 becomes 3, and tab separated becomes 1.
                If CInt(oFileType.ItemData) = 1 Then
                    iFileType = 2
                ElseIf CInt(oFileType.ItemData) = 2 Then
                    iFileType = 3
                Else
                    iFileType = 1                ' otherwise tab separated
                End If

                Dim oAddReq As New DorvaZa.ImportFormat.AddRequest() With {
                    .aid = gApiAid,
                    .sid = gApiSid,
                    .tzid = TimeZoneInfo.Local.Id,
                    .ImportType = DorvaZa.Constants.ImportFormat.ImportType_Enum.Contact,
                    .FileType = iFileType,
                    .FormatName = sMappingName,
                    .SkipHeader = chkSkipHeader.Checked,
                    .FieldIDs = sFieldIDs.ToList
                }
                Dim oAddClient As New OaApiClient.ImportFormat.Add(gApiHttpClient)

                If oAddClient.DoAction(oAddReq) <> 0 Then
                    iReply = -101
                    sMsg = "Unable to add the import format: " & oAddClient.HttpError.Message
                Else
                    Dim oAddRes As DorvaZa.ImportFormat.AddResult = oAddClient.ResultObject

                    If oAddRes.PermissionDenied Then
                        iReply = -102
                        sMsg = "Permission denied"
                    ElseIf oAddRes.IsSaved Then
                        sImportID = oAddRes.ImportID
                    End If
                End If
            End If

            If iReply = 0 AndAlso sImportID IsNot Nothing Then
                ' Refetching and selecting the saved format runs under the ignore flag, so the
                ' grid, which already holds these IDs, is left as it is.
                iReply = GetSavedFieldMappingsFromDB()
                If iReply <> 0 Then
                    sMsg = "Error getting the mappings: " & ErrorDescription
                Else
                    LoadMappingsComboBox(sImportID)
                End If
            End If

        Catch ex As Exception
            iReply = -145
            sMsg = "Error: " & ex.ToString
        Finally
            ' A message appears only for a failure that set text; the silent codes from cancelled
            ' prompts and confirmations show nothing.
            If iReply <> 0 And Not String.IsNullOrWhiteSpace(sMsg) Then
                oaMsgBox(Me, sMsg, "")
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the selected saved format with the current grid, file type and skip header, under
    ''' the same ImportID. It needs a selected format (-145 with a message), a confirmation (-144)
    ''' and a non-blank name from a prompt filled with the current name (-143 if cancelled, -146 if
    ''' blank).
    ''' </summary>
    Private Sub btnUpdateMapping_Click(sender As Object, e As EventArgs) Handles btnUpdateMapping.Click
        Dim iReply As Integer
        Dim sMsg As String = ""

        Try
            Dim oSelectedMapping As DorvaZa.ImportFormat.ImportFormatItem = Nothing

            If cboMappings.SelectedItem IsNot Nothing AndAlso mFieldMappings IsNot Nothing Then
                Dim aliSelected = DirectCast(cboMappings.SelectedItem, AccListBoxItem)
                oSelectedMapping = mFieldMappings.Find(Function(p) p.ImportID = aliSelected.ItemKey)
            End If

            If oSelectedMapping IsNot Nothing Then
                If Not oaMsgBoxYesNo(Me, "Are you sure you want to replace the field mapping '" & oSelectedMapping.FormatName & "'?", "", False, False) Then
                    iReply = -144
                End If
            Else
                iReply = -145
                sMsg = "You must select an existing field mapping to update."
            End If

            Dim sMappingName As String = ""
            If iReply = 0 Then
                Const sTitle As String = "Update Import Field Mapping"
                Const sPrompt As String = "Rename the field mapping, if you like."
                ' oSelectedMapping is set here, because iReply can only still be 0 when a format
                ' was found.
                Dim sMapName As String = oSelectedMapping.FormatName

                If InBoxNew(sTitle, sPrompt, sMapName, 80, sMappingName, Nothing, False) Then
                    sMappingName = sMappingName.Trim
                    If sMappingName.Length = 0 Then
                        iReply = -146
                    End If
                Else
                    iReply = -143
                End If
            End If

            Dim sFieldIDs() As String = Nothing
            If iReply = 0 Then
                iReply = GetFieldIDsFromForm(sFieldIDs)
                If iReply <> 0 Then
                    sMsg = ErrorDescription
                End If
            End If

            Dim sImportID As String = Nothing
            If iReply = 0 Then
                Dim iFileType As Integer
                Dim oFileType As AccListBoxItem = DirectCast(cboFormat.SelectedItem, AccListBoxItem)
                If CInt(oFileType.ItemData) = 1 Then
                    iFileType = 2
                ElseIf CInt(oFileType.ItemData) = 2 Then
                    iFileType = 3
                Else
                    iFileType = 1                ' otherwise tab separated
                End If

                Dim oUpdateReq As New DorvaZa.ImportFormat.UpdateRequest() With {
                    .aid = gApiAid,
                    .sid = gApiSid,
                    .tzid = TimeZoneInfo.Local.Id,
                    .ImportID = oSelectedMapping.ImportID,
                    .FileType = iFileType,
                    .FormatName = sMappingName,
                    .SkipHeader = chkSkipHeader.Checked,
                    .FieldIDs = sFieldIDs.ToList
                }
                Dim oUpdateClient As New OaApiClient.ImportFormat.Update(gApiHttpClient)

                If oUpdateClient.DoAction(oUpdateReq) <> 0 Then
                    iReply = -101
                    sMsg = "Unable to update the import fields: " & oUpdateClient.HttpError.Message
                Else
                    Dim oUpdateRes As DorvaZa.ImportFormat.UpdateResult = oUpdateClient.ResultObject

                    If oUpdateRes.PermissionDenied Then
                        iReply = -102
                        sMsg = "Permission denied"
                    ElseIf oUpdateRes.IsSaved Then
                        sImportID = oUpdateRes.ImportID
                    End If
                End If
            End If

            If iReply = 0 AndAlso sImportID IsNot Nothing Then
                iReply = GetSavedFieldMappingsFromDB()
                If iReply <> 0 Then
                    sMsg = "Error getting the mappings: " & ErrorDescription
                Else
                    LoadMappingsComboBox(sImportID)
                End If
            End If

        Catch ex As Exception
            iReply = -145
            sMsg = "Error: " & ex.ToString
        Finally
            If iReply <> 0 And Not String.IsNullOrWhiteSpace(sMsg) Then
                oaMsgBox(Me, sMsg, "")
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected saved format after confirmation, then refetches the list. The deleted
    ''' ID is passed to LoadMappingsComboBox, so if the refreshed list no longer holds it the blank
    ''' entry is selected; the grid itself is not changed.
    ''' </summary>
    Private Sub btnDeleteMapping_Click(sender As Object, e As EventArgs) Handles btnDeleteMapping.Click
        Dim iReply As Integer
        Dim sMsg As String = ""

        Try
            Dim oSelectedMapping As DorvaZa.ImportFormat.ImportFormatItem = Nothing

            If cboMappings.SelectedItem IsNot Nothing AndAlso mFieldMappings IsNot Nothing Then
                Dim aliSelected = DirectCast(cboMappings.SelectedItem, AccListBoxItem)
                oSelectedMapping = mFieldMappings.Find(Function(p) p.ImportID = aliSelected.ItemKey)
            End If

            If oSelectedMapping IsNot Nothing Then
                If Not oaMsgBoxYesNo(Me, "Are you sure you want to delete the field mapping '" & oSelectedMapping.FormatName & "'?", "", False, False) Then
                    iReply = -144
                End If
            Else
                iReply = -145
                sMsg = "You must select an existing field mapping to delete."
            End If

            Dim sImportID As String = Nothing
            If iReply = 0 Then
                Dim oDelReq As New DorvaZa.ImportFormat.DeleteRequest() With {
                    .aid = gApiAid,
                    .sid = gApiSid,
                    .tzid = TimeZoneInfo.Local.Id,
                    .ImportID = oSelectedMapping.ImportID
                }
                Dim oDelClient As New OaApiClient.ImportFormat.Delete(gApiHttpClient)

                If oDelClient.DoAction(oDelReq) <> 0 Then
                    iReply = -101
                    sMsg = "Unable to delete the import format: " & oDelClient.HttpError.Message
                Else
                    Dim oDelRes As DorvaZa.ImportFormat.DeleteResult = oDelClient.ResultObject

                    If oDelRes.PermissionDenied Then
                        iReply = -102
                        sMsg = "Permission denied"
                    ElseIf oDelRes.IsSaved Then
                        sImportID = oDelRes.ImportID
                    End If
                End If
            End If

            If iReply = 0 AndAlso sImportID IsNot Nothing Then
                iReply = GetSavedFieldMappingsFromDB()
                If iReply <> 0 Then
                    sMsg = "Error getting the mappings: " & ErrorDescription
                Else
                    LoadMappingsComboBox(sImportID)
                End If
            End If

        Catch ex As Exception
            iReply = -145
            sMsg = "Error: " & ex.ToString
        Finally
            If iReply <> 0 And Not String.IsNullOrWhiteSpace(sMsg) Then
                oaMsgBox(Me, sMsg, "")
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Rereads the file from disk using the format currently chosen in cboFormat. The new parser
    ''' replaces mFileRecords before LoadFile runs, but the grid is cleared only after a successful
    ''' load, so a failed load leaves the current rows and mappings on screen.
    ''' </summary>
    Private Sub picReload_Click(sender As Object, e As EventArgs) Handles picReload.Click
        Dim sMsg As String = ""

        Try
            mFileRecords = New Import.FileParser
            Dim iReply As Integer
            With mFileRecords
                .FileName = msFileName
                .FileType = CType(DirectCast(cboFormat.SelectedItem, AccListBoxItem).ItemData, Import.FileParser.FileTypeEnum)
                iReply = .LoadFile()
                If iReply <> 0 Then
                    sMsg = .ErrorDescription
                End If
            End With
            If iReply = 0 Then
                rblvwFileRecord.ClearListItems()
                mFileRecords.FileType = CType(DirectCast(cboFormat.SelectedItem, AccListBoxItem).ItemData, Import.FileParser.FileTypeEnum)
                Dim sRecord As String() = mFileRecords.GetFirstRecord

                ErrorDescription = ""
                If CopyRecordToForm(sRecord) <> 0 Then
                    sMsg = "Unable to load the record: " & ErrorDescription
                End If
            End If


        Catch ex As Exception
            sMsg = ex.ToString
        End Try

        ' Every error from the load or the first record is shown once here, after the Try.
        If Not String.IsNullOrEmpty(sMsg) Then
            oaMsgBox(Me, sMsg, "")
        End If
    End Sub
End Class
End Namespace
