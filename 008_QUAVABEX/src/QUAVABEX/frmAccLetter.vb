' Lets the user pick letter options on a dialog filled from a settings object and written back to
' it. The options are the document format, date style, addressee, salutation, closing lines,
' enclosures, return address and contact-log tracking. The caller runs SetupForm first: it loads
' the document formats, fetches the five phrase lists and the return addresses from the API in one
' batched request, fills each combo, then copies the saved settings onto the controls. Each combo
' item carries the index of its source entry in ItemData, which CopySettingsFromForm uses to map a
' choice back to a stored template. cmdDone copies the form into the settings, runs the
' merge-options dialog and sets IsSave only when every step returns 0; the Edit buttons replace a
' list, save it through the API and refill its combo.
Imports OaApiClient
Imports OaApiClient.ListItems
Imports DorvaZa.ListItems

Namespace QUAVABEX
Partial Public Class frmAccLetter
    ''' <summary>
    ''' Last error text; cleared at the start of cmdDone, filled by the load and copy helpers and
    ''' prefixed by SetupForm, then read by the caller through ErrorDescription.
    ''' </summary>
    Private msErrorDescription As String

    ''' <summary>
    ''' Result flag read through IsSave; set False in SetupForm, on Cancel and at the start of
    ''' cmdDone, and True only when cmdDone finishes with every step returning 0.
    ''' </summary>
    Private mbIsSave As Boolean

    ''' <summary>
    ''' Settings object passed to SetupForm; read into the controls by myCopySettingsToForm and
    ''' written back by CopySettingsFromForm and by cmdDone after the merge options.
    ''' </summary>
    Private mLetterSettings As DorvaZa.AccMenu.LetterSettingsEx

    ''' <summary>
    ''' Used by myNameFormat only when the settings are in quick mode; when it is Nothing the
    ''' templates are shown unformatted.
    ''' </summary>
    Private mNameFormat As AccContactNameFormat         ' object to format names

    ''' <summary>
    ''' Working copy of the return-address choice: seeded from the settings, changed by
    ''' cmdEditRetAddr and shown by mySetupRetAddr. Only the description is written back in
    ''' CopySettingsFromForm; the checkbox supplies UseReturnAddress.
    ''' </summary>
    Private mbUseReturnAddress As Boolean
    Private msReturnAddressDesc As String

    ''' <summary>
    ''' Loaded in SetupForm for the settings' word processor; a format's position in this collection
    ''' is the ItemData of its cboDocFormat item.
    ''' </summary>
    Private mDocFormats As AccMenuLetterFormats           ' stores the Document Format

    ''' <summary>
    ''' Return-address list fetched in GetListItems; looked up by description in mySetupRetAddr and
    ''' handed to the address editor in cmdEditRetAddr.
    ''' </summary>
    Private mReturnAddress As ReturnAddressEx

    ' "data list" collections
    Private mSalutations As ListItemsEx
    Private mContactNames As ListItemsEx
    Private mClosings As ListItemsEx
    Private mClosingNames As ListItemsEx
    Private mClosingPositions As ListItemsEx

    ''' <summary>
    ''' Number of filled entries in msDates, 16 after myLoadDates; the slots from that count up to
    ''' 50 stay Nothing.
    ''' </summary>
    Private mlDateCount As Integer
    Private msDates() As String                 ' create an array for the date options.

    ''' <summary>
    ''' Returns the text left by the last failing step; empty after a cmdDone that succeeded, since
    ''' cmdDone clears it first.
    ''' </summary>
    ReadOnly Property ErrorDescription As String
        Get
            ErrorDescription = msErrorDescription
        End Get
    End Property
    ''' <summary>
    ''' True only when the user confirmed with Done and accepted the merge options; the caller reads
    ''' it after the form has been hidden.
    ''' </summary>
    ReadOnly Property IsSave As Boolean
        Get
            IsSave = mbIsSave
        End Get
    End Property

    ''' <summary>
    ''' Shows the chosen format as the combo's tooltip and mirrors it into the log text when the
    ''' copy box is checked; also runs when myCopySettingsToForm sets SelectedIndex during setup.
    ''' </summary>
    Private Sub cboDocFormat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDocFormat.SelectedIndexChanged
        On Error Resume Next

        ToolTip1.SetToolTip(cboDocFormat, cboDocFormat.Text)
        CopyToLog()
    End Sub
    ''' <summary>
    ''' Shared by the format combo and checkbox handlers; it overwrites whatever text is already in
    ''' txtTrack.
    ''' </summary>
    Private Sub CopyToLog()
        On Error Resume Next

        If chkCopyToLog.Checked Then txtTrack.Text = cboDocFormat.Text
    End Sub
    ''' <summary>
    ''' The Visible test means a Checked change made while the form is hidden, as during setup, does
    ''' not copy the format into txtTrack.
    ''' </summary>
    Private Sub chkCopyToLog_CheckStateChanged(sender As Object, e As EventArgs) Handles chkCopyToLog.CheckStateChanged
        On Error Resume Next

        If Me.Visible = True Then CopyToLog()
    End Sub
    ''' <summary>
    ''' Hides rather than closes, so the caller can still read IsSave, which stays False.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        On Error Resume Next

        mbIsSave = False
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Clears the enclosure, attention and copy values but leaves their prefixes and the separator
    ''' untouched.
    ''' </summary>
    Private Sub cmdClearEnc_Click(sender As Object, e As EventArgs) Handles cmdClearEnc.Click

        On Error Resume Next

        txtEnclosure.Text = ""
        txtAtt.Text = ""
        txtCC.Text = ""
        txtEnclosure.Focus()
    End Sub
    ''' <summary>
    ''' Copies the format text whatever the state of the copy-to-log checkbox.
    ''' </summary>
    Private Sub cmdCopyFormatToLog_Click(sender As Object, e As EventArgs) Handles cmdCopyFormatToLog.Click

        On Error Resume Next

        txtTrack.Text = cboDocFormat.Text
    End Sub

    ''' <summary>
    ''' Runs a chain of steps, each only while iReply is 0: check the format choice, copy the
    ''' controls into mLetterSettings, show the merge options dialog and copy its choices back. Any
    ''' nonzero code keeps the form open, shows sMsg if one was set and returns focus to the format
    ''' combo.
    ''' </summary>
    Private Sub cmdDone_Click(sender As Object, e As EventArgs) Handles cmdDone.Click

        On Error Resume Next

        Dim iReply As Integer

        Dim sMsg As String = ""

        msErrorDescription = ""
        mbIsSave = False

        ' The wait cursor covers the copy step; it is set back to the default around the modal
        ' dialog and on failure.
        Cursor.Current = Cursors.WaitCursor

        ' iReply starts at 0, so this first check always runs.
        If iReply = 0 Then
            Dim xDocFormatIndex As Integer = cboDocFormat.SelectedIndex

            ' Covers both no selection (-1) and a combo index beyond the number of loaded formats.
            If xDocFormatIndex < 0 Or xDocFormatIndex >= mDocFormats.Count Then
                iReply = -831
                sMsg = "You must select a document format."
            End If
        End If

        If iReply = 0 Then

            ' On failure CopySettingsFromForm has already put its reason in msErrorDescription,
            ' which is appended to the message here.
            iReply = CopySettingsFromForm()

            If iReply <> 0 Then
                sMsg = "Unable to retrieve the form selections. " & msErrorDescription
            End If

        End If

        If iReply = 0 Then

            ' The merge options are staged in a separate object, so cancelling the dialog leaves
            ' the settings' output and range values as they were.
            Dim pOptions As New AccMenuMergeOptions

            Dim sr As DorvaZa.AccMenu.LetterSettingsEx = mLetterSettings

            With pOptions

                .NoPrinterDefault = sr.NoPrinterDefault
                .NoPrinterOther = sr.NoPrinterOther
                .CanEmailAsAttachment = sr.CanEmailAsAttachment
                .CanEmailMerge = sr.CanEmailMerge
                .CanEmailSubject = sr.CanEmailSubject
                .EmailAsAttachment = sr.EmailAsAttachment
                .EmailSubject = sr.EmailSubject
                .IsQuick = sr.IsQuick
                .PrinterDeviceName = sr.PrinterDeviceName
                .TotalContactCount = sr.TotalContactCount

                .RangeIsSelect = sr.RangeIsSelect
                .RangeStart = sr.RangeStart
                .RangeEnd = sr.RangeEnd
                .RangeSize = sr.RangeSize
                .SendOutputTo = sr.SendOutputTo

            End With

            Using frmOptions As New frmAccMergeOptions

                With frmOptions

                    ' A nonzero setup code skips the dialog and reports the options form's
                    ' ErrorDescription instead.
                    iReply = .SetupForm(pOptions)

                    If iReply = 0 Then

                        Cursor.Current = Cursors.Default
                        .ShowDialog(Me)
                        Cursor.Current = Cursors.WaitCursor

                        ' Cancelling the dialog sets a nonzero code with no message, so the letter
                        ' form stays open without a message box.
                        If .IsOK = False Then
                            iReply = -841
                        End If
                    Else
                        sMsg = "Unable to display the merge options. " & .ErrorDescription
                    End If

                End With

            End Using

            ' Email fields are copied back only when output goes to email, and the printer name
            ' only for the other-printer choice, so values for an unused destination keep their
            ' old contents; range values are always copied.
            If iReply = 0 Then
                With sr
                    .SendOutputTo = pOptions.SendOutputTo

                    If .IsSendOutputToEmail Then
                        .EmailAsAttachment = pOptions.EmailAsAttachment
                        .EmailSubject = pOptions.EmailSubject
                    ElseIf .IsSendOutputToOtherPrinter Then
                        .PrinterDeviceName = pOptions.PrinterDeviceName
                    End If

                    .RangeIsSelect = pOptions.RangeIsSelect
                    .RangeStart = pOptions.RangeStart
                    .RangeEnd = pOptions.RangeEnd
                    .RangeSize = pOptions.RangeSize

                End With
            End If

        End If

        If iReply = 0 Then

            ' Hidden with IsSave True; mLetterSettings now holds both the form choices and the
            ' merge options.
            mbIsSave = True
            Me.Hide()

        Else

            ' An empty sMsg, as after cancelling the merge options, skips the message box.
            If sMsg.Length > 0 Then
                oaMsgBox(Me, sMsg, "")
            End If

            cboDocFormat.Focus()
            Cursor.Current = Cursors.Default

        End If
    End Sub
    ''' <summary>
    ''' Must run before the form is shown. Stores the settings and name formatter, titles the form
    ''' by quick mode, then loads in a fixed order: document formats, the API lists, each combo, the
    ''' date table, and last the saved settings, which need every combo and msDates filled first.
    ''' Returns 0 on success; any failure stops the chain and leaves a prefixed message in
    ''' ErrorDescription.
    ''' </summary>
    Public Function SetupForm(uLetterSettings As DorvaZa.AccMenu.LetterSettingsEx, uNameFormat As AccContactNameFormat) As Integer
        Dim iReply As Integer

        On Error GoTo ErrorHandler

        Dim lErrNumber As Integer
        Dim sMsg As String = ""

        ' Reset here so a reused form instance does not report an earlier save.
        mbIsSave = False

        mLetterSettings = uLetterSettings
        mNameFormat = uNameFormat

        If iReply = 0 Then

            With Me
                .Icon = My.Resources.ico101

                ' The same quick-mode flag decides whether myNameFormat formats the addressee and
                ' salutation templates.
                If mLetterSettings.IsQuick() Then
                    .Text = "Quick Letter Options"
                Else
                    .Text = "Multiple Letters Options"
                End If


            End With

        End If

        If iReply = 0 Then
            mDocFormats = New AccMenuLetterFormats

            With mDocFormats
                ' WordProcessor must be set before LoadFormats, since the formats are loaded for
                ' that word processor.
                .WordProcessor = mLetterSettings.WordProcessor

                ' A nonzero result stops the later steps; the formats' own error text is kept for
                ' the prefix added in CleanUp.
                iReply = .LoadFormats()
                If iReply <> 0 Then
                    msErrorDescription = .ErrorDescription
                End If

            End With

        End If


        If iReply = 0 Then
            ' Creates fresh list objects and fills them from the API; this must come before the
            ' combo loaders, which read these lists.
            iReply = GetListItems()
        End If

        If iReply = 0 Then
            iReply = myLoadDocFormats()
        End If

        If iReply = 0 Then
            iReply = myLoadSalutations()
        End If

        If iReply = 0 Then
            iReply = myLoadContactNames()
        End If

        If iReply = 0 Then
            iReply = myLoadClosings()
        End If

        If iReply = 0 Then
            iReply = myLoadClosingNames()
        End If

        If iReply = 0 Then
            iReply = myLoadClosingPositions()
        End If

        If iReply = 0 Then
            iReply = myLoadDates()
        End If

        If iReply = 0 Then
            ' Runs last because it matches saved values against combo items and msDates that the
            ' earlier steps filled.
            iReply = myCopySettingsToForm()
        End If

' Reached both on the normal path and through Resume from ErrorHandler, so the prefix is added
' once on either path.
CleanUp:
        On Error Resume Next

        If iReply <> 0 Then
            msErrorDescription = "Unable to setup the Letter Options. " & msErrorDescription
        End If

        SetupForm = iReply
        Exit Function

' A runtime error becomes a fixed nonzero code, with the error number in hexadecimal appended to
' the text.
ErrorHandler:
        lErrNumber = Err.Number
        sMsg = Err.Description
        msErrorDescription = sMsg & " (" & Hex(lErrNumber) & ")"
        iReply = -2115
        Resume CleanUp
    End Function
    ''' <summary>
    ''' Fills cboDocFormat with one item per format and stores the format's position as ItemData;
    ''' with no formats the combo stays empty and cmdDone later reports that a format must be
    ''' selected.
    ''' </summary>
    Private Function myLoadDocFormats() As Integer
        Dim iReply As Integer

        On Error GoTo ErrorHandler

        Dim lErrNumber As Integer
        Dim sErrDescription As String
        Dim iLetterIndex As Integer

        Dim sDesc As String

        With cboDocFormat
            .Items.Clear()

            For iLetterIndex = 0 To mDocFormats.Count - 1
                sDesc = mDocFormats.DocDesc(iLetterIndex)

                .Items.Add(New AccListBoxItem(sDesc, iLetterIndex))
            Next

        End With

CleanUp:
        On Error Resume Next

        If iReply <> 0 Then
            msErrorDescription = "Unable to load the Letter DocFormat list. " & msErrorDescription
        End If

        myLoadDocFormats = iReply
        Exit Function

ErrorHandler:
        lErrNumber = Err.Number
        sErrDescription = Err.Description
        msErrorDescription = sErrDescription & " (" & Hex(lErrNumber) & ")"
        iReply = -7201
        Resume CleanUp
    End Function

    ''' <summary>
    ''' Applies the name formatter to a template only in quick mode; in multiple-letter mode, or
    ''' with no formatter, the template text is returned unchanged.
    ''' </summary>
    Private Function myNameFormat(sFormat As String) As String

        If mLetterSettings.IsQuick() AndAlso mNameFormat IsNot Nothing Then
            myNameFormat = mNameFormat.FormatName(sFormat, mLetterSettings.UseNameTitle())
        Else
            myNameFormat = sFormat
        End If
    End Function
    ''' <summary>
    ''' Adds each salutation after name formatting and skips any that format to an empty string, so
    ''' combo positions can drift from list positions. ItemData keeps the original index: if entry 1
    ''' formats to empty, combo item 1 carries ItemData 2.
    ''' </summary>
    Private Function myLoadSalutations() As Integer
        Dim iReply As Integer

        On Error GoTo ErrorHandler

        Dim lErrNumber As Integer
        Dim sErrDescription As String
        Dim iIndex As Integer

        Dim sDesc As String

        With cboSalutation
            .Items.Clear()

            ' A Selection of Nothing raises on Count, which ErrorHandler reports with this
            ' loader's code.
            For iIndex = 0 To mSalutations.Selection.Count - 1
                sDesc = mSalutations.Selection(iIndex)
                sDesc = myNameFormat(sDesc)

                If sDesc.Length > 0 Then
                    .Items.Add(New AccListBoxItem(sDesc, iIndex))
                End If

            Next
        End With

CleanUp:
        On Error Resume Next

        If iReply <> 0 Then
            msErrorDescription = "Unable to load the Letter Salutation list. " & msErrorDescription
        End If

        myLoadSalutations = iReply
        Exit Function

ErrorHandler:
        lErrNumber = Err.Number
        sErrDescription = Err.Description
        msErrorDescription = sErrDescription & " (" & Hex(lErrNumber) & ")"
        iReply = -7101
        Resume CleanUp
    End Function
    ''' <summary>
    ''' Works like the salutation loader: formatted in quick mode, empty results skipped, original
    ''' list index kept in ItemData.
    ''' </summary>
    Private Function myLoadContactNames() As Integer
        Dim iReply As Integer

        On Error GoTo ErrorHandler

        Dim lErrNumber As Integer
        Dim sErrDescription As String
        Dim iIndex As Integer

        Dim sDesc As String

        With cboContactName
            .Items.Clear()

            For iIndex = 0 To mContactNames.Selection.Count - 1
                sDesc = mContactNames.Selection(iIndex)
                sDesc = myNameFormat(sDesc)

                If sDesc.Length > 0 Then

                    .Items.Add(New AccListBoxItem(sDesc, iIndex))
                End If
            Next
        End With

CleanUp:
        On Error Resume Next

        If iReply <> 0 Then
            msErrorDescription = "Unable to load the Letter Addressee list. " & msErrorDescription
        End If

        myLoadContactNames = iReply
        Exit Function

ErrorHandler:
        lErrNumber = Err.Number
        sErrDescription = Err.Description
        msErrorDescription = sErrDescription & " (" & Hex(lErrNumber) & ")"
        iReply = -7102
        Resume CleanUp
    End Function
    ''' <summary>
    ''' Closings, closing names and closing positions are shown as stored, with no name formatting
    ''' or empty-entry filtering, so combo index and ItemData are equal.
    ''' </summary>
    Private Function myLoadClosings() As Integer
        Dim iReply As Integer

        On Error GoTo ErrorHandler

        Dim lErrNumber As Integer
        Dim sErrDescription As String
        Dim iIndex As Integer

        Dim sDesc As String

        With cboClosingValue
            .Items.Clear()

            For iIndex = 0 To mClosings.Selection.Count - 1
                sDesc = mClosings.Selection(iIndex)
                .Items.Add(New AccListBoxItem(sDesc, iIndex))
            Next
        End With

CleanUp:
        On Error Resume Next

        If iReply <> 0 Then
            msErrorDescription = "Unable to load the Letter Closings list. " & msErrorDescription
        End If

        myLoadClosings = iReply
        Exit Function

ErrorHandler:
        lErrNumber = Err.Number
        sErrDescription = Err.Description
        msErrorDescription = sErrDescription & " (" & Hex(lErrNumber) & ")"
        iReply = -7103
        Resume CleanUp
    End Function
    ''' <summary>
    ''' Also called after the closing-names editor saves, to rebuild the combo from the new list.
    ''' </summary>
    Private Function myLoadClosingNames() As Integer
        Dim iReply As Integer

        On Error GoTo ErrorHandler

        Dim lErrNumber As Integer
        Dim sErrDescription As String
        Dim iIndex As Integer

        Dim sDesc As String

        With cboClosingName
            .Items.Clear()

            For iIndex = 0 To mClosingNames.Selection.Count - 1
                sDesc = mClosingNames.Selection(iIndex)
                .Items.Add(New AccListBoxItem(sDesc, iIndex))
            Next
        End With

CleanUp:
        On Error Resume Next

        If iReply <> 0 Then
            msErrorDescription = "Unable to load the Letter Closing Names list. " & msErrorDescription
        End If

        myLoadClosingNames = iReply
        Exit Function

ErrorHandler:
        lErrNumber = Err.Number
        sErrDescription = Err.Description
        msErrorDescription = sErrDescription & " (" & Hex(lErrNumber) & ")"
        iReply = -7104
        Resume CleanUp
    End Function
    ''' <summary>
    ''' Also called after the closing-positions editor saves; items are added unformatted with
    ''' ItemData equal to their list index.
    ''' </summary>
    Private Function myLoadClosingPositions() As Integer
        Dim iReply As Integer

        On Error GoTo ErrorHandler

        Dim lErrNumber As Integer
        Dim sErrDescription As String
        Dim iIndex As Integer

        Dim sDesc As String

        With cboClosingPosition
            .Items.Clear()

            For iIndex = 0 To mClosingPositions.Selection.Count - 1
                sDesc = mClosingPositions.Selection(iIndex)
                .Items.Add(New AccListBoxItem(sDesc, iIndex))
            Next
        End With

CleanUp:
        On Error Resume Next

        If iReply <> 0 Then
            msErrorDescription = "Unable to load the Letter Closing Positions list. " & msErrorDescription
        End If

        myLoadClosingPositions = iReply
        Exit Function

ErrorHandler:
        lErrNumber = Err.Number
        sErrDescription = Err.Description
        msErrorDescription = sErrDescription & " (" & Hex(lErrNumber) & ")"
        iReply = -7105
        Resume CleanUp
    End Function
    ''' <summary>
    ''' Builds the table of .NET custom date format strings and shows each one as today's date
    ''' rendered in the current culture, so combo item i always matches msDates(i). The items are
    ''' plain strings, which lets mySetComboBoxIndex match them by text.
    ''' </summary>
    Private Function myLoadDates() As Integer
        ' Fill the Letter Date combo based on the internal table

        On Error Resume Next

        Dim i As Integer
        Dim Today As Date

        mlDateCount = 0

        ' ReDim without Preserve replaces any earlier table, so a repeated call starts from an
        ' empty array with room for 51 entries.
        ReDim msDates(0 To 50)

        i = 0
        msDates(i) = "MMMM d, yyyy"
        i = i + 1
        msDates(i) = "M/d/yy"
        i = i + 1
        msDates(i) = "MM/dd/yy"
        i = i + 1
        msDates(i) = "MM-dd-yy"
        i = i + 1
        msDates(i) = "MMM-yy"
        i = i + 1
        msDates(i) = "MMM-yyyy"
        i = i + 1
        msDates(i) = "MMM-dd-yy"
        i = i + 1
        msDates(i) = "dddd, MMMM d, yyyy"
        i = i + 1
        msDates(i) = "ddd, MMM d, yyyy"
        i = i + 1
        msDates(i) = "ddd MMM-dd-yy"
        i = i + 1
        msDates(i) = "ddd M/d/yy"
        i = i + 1
        msDates(i) = "d MMMM yyyy"
        i = i + 1
        msDates(i) = "dd-MM-yy"
        i = i + 1
        msDates(i) = "dd-MMM-yy"
        i = i + 1
        msDates(i) = "yy-MM-dd"
        i = i + 1
        msDates(i) = "yy-MMM-dd"
        i = i + 1

        ' Here i is 16, one past the last filled slot; the range checks in CopySettingsFromForm
        ' and myCopySettingsToForm use this count.
        mlDateCount = i

        ' Read once, so every item is rendered from the same instant.
        Today = Date.Now

        With cboDate
            .Items.Clear()

            For i = 0 To mlDateCount - 1
                .Items.Add(Today.ToString(msDates(i)))
            Next
        End With

        myLoadDates = 0
    End Function
    ''' <summary>
    ''' Pushes the saved settings onto the controls; it needs every combo and msDates filled first.
    ''' Under On Error Resume Next a failing line is skipped and the rest still run, and the
    ''' function always returns 0.
    ''' </summary>
    Private Function myCopySettingsToForm() As Integer

        On Error Resume Next

        Dim i As Integer

        Dim sFormat As String
        Dim lCurrentIndex As Integer
        Dim Today As Date
        Dim xListItem As AccListBoxItem

        With mLetterSettings

            ' Starting at 0 means an empty DocPathAndFile, an unknown file, or an index beyond the
            ' combo all select the first format.
            lCurrentIndex = 0

            sFormat = .DocPathAndFile
            If sFormat.Length > 0 Then
                lCurrentIndex = mDocFormats.IndexOfFile(sFormat)
                If lCurrentIndex < 0 Or lCurrentIndex >= cboDocFormat.Items.Count Then
                    lCurrentIndex = 0
                End If

            End If

            With cboDocFormat
                ' Finds the item whose ItemData matches; because myLoadDocFormats adds items in
                ' index order, this is item lCurrentIndex itself. Setting SelectedIndex fires
                ' cboDocFormat_SelectedIndexChanged.
                For i = 0 To .Items.Count - 1
                    xListItem = .Items(i)

                    If xListItem.ItemData = lCurrentIndex Then
                        .SelectedIndex = i
                        GoTo NextStep
                    End If
                Next

            End With
NextStep:

            ' The saved format is rendered with today's date and then matched back to a combo item
            ' by its text. A saved format found in msDates is then selected by its own index,
            ' because formats can render alike on a given day: "M/d/yy" and "MM/dd/yy" look the
            ' same when month and day both have two digits.
            sFormat = .DateFormat
            If sFormat.Length > 0 Then
                Today = Date.Now
                ' The saved pattern is rendered as text so it can be compared with the combo
                ' items, which hold rendered dates.
                sFormat = Today.ToString(sFormat)
            End If
            cboDate.Text = sFormat

            sFormat = .ContactNameFormat
            If sFormat.Length > 0 Then
                ' Formatted with the same myNameFormat as the loader, so the text can equal one of
                ' the combo items.
                sFormat = myNameFormat(sFormat)
            End If

            cboContactName.Text = sFormat

            sFormat = .SalutationFormat
            If sFormat.Length > 0 Then
                sFormat = myNameFormat(sFormat)
            End If

            cboSalutation.Text = sFormat

            mySetComboBoxIndex(cboDate)
            ' The upper bound leaves out the unused slots past the 16 filled formats, which hold
            ' Nothing.
            Dim lDate As Integer = Array.IndexOf(msDates, .DateFormat)
            If lDate >= 0 And lDate < mlDateCount Then cboDate.SelectedIndex = lDate
            mySetComboBoxIndex(cboContactName)
            mySetComboBoxIndex(cboSalutation)

            ' The closing texts go in as typed values; mySetComboBoxIndex then selects a matching
            ' item when one exists, otherwise the free text stays.
            cboClosingValue.Text = .ClosingValue
            cboClosingName.Text = .ClosingName
            cboClosingPosition.Text = .ClosingPosition

            mySetComboBoxIndex(cboClosingValue)
            mySetComboBoxIndex(cboClosingName)
            mySetComboBoxIndex(cboClosingPosition)

            txtEnclosure.Text = .EncValue
            txtAtt.Text = .AttValue
            txtCC.Text = .CCValue

            txtEnclosurePrefix.Text = .EncPrefix
            txtAttPrefix.Text = .AttPrefix
            txtCCPrefix.Text = .CCPrefix
            txtSeparator.Text = .EncSeparator
            txtInitials.Text = .Initials

            chkUseInitials.Checked = .UseInitials

            ' Stored in the working fields rather than the controls; mySetupRetAddr then sets the
            ' checkbox and looks up the address text.
            mbUseReturnAddress = .UseReturnAddress
            msReturnAddressDesc = .ReturnAddressDesc
            mySetupRetAddr()

            chkUseLetterHead.Checked = .UseLetterHead
            ' Shown as text here and read back with Val in CopySettingsFromForm.
            txtSkip.Text = .SkipLineCount.ToString()

            chkUsePostalReg.Checked = .UsePostalReg
            chkUseBarCode.Checked = .UseBarcode

            ' With the contact log feature disabled the tracking controls are hidden and cleared,
            ' so CopySettingsFromForm writes False and an empty TrackText back into the settings.
            If gFeatureStatus.IsDisableContactLog Then

                TrackFrame.Visible = False
                chkCopyToLog.Visible = False
                chkLogTrack.Visible = False

                chkCopyToLog.Checked = False
                chkLogTrack.Checked = False

                txtTrack.Text = ""

            Else

                ' Setting Checked fires chkCopyToLog_CheckStateChanged, but TrackText is assigned
                ' afterwards, so the saved text is what shows.
                chkCopyToLog.Checked = .IsCopyToLog
                chkLogTrack.Checked = .IsTrackLog
                txtTrack.Text = .TrackText

            End If

        End With

        myCopySettingsToForm = 0
    End Function

    ''' <summary>
    ''' Selects the first item whose ToString text equals the combo's current text; an empty text or
    ''' no match leaves the selection as it was and keeps the typed text.
    ''' </summary>
    Private Sub mySetComboBoxIndex(ByRef cbo As ComboBox)
        On Error Resume Next

        Dim i As Integer

        If cbo.Text.Length > 0 Then

            For i = 0 To cbo.Items.Count - 1

                If cbo.Text = cbo.Items(i).ToString() Then
                    cbo.SelectedIndex = i
                    Exit For
                End If

            Next i
        End If
    End Sub

    ''' <summary>
    ''' Shows the address stored under msReturnAddressDesc, or clears the box when that description
    ''' is not in the list; the checkbox follows mbUseReturnAddress whether or not an address was
    ''' found.
    ''' </summary>
    Private Sub mySetupRetAddr()

        On Error Resume Next

        chkUseReturnAddress.Checked = mbUseReturnAddress

        Dim iIndex As Integer
        With mReturnAddress

            If (.IsDescInSelection(msReturnAddressDesc, iIndex) = True) Then
                txtReturnAddress.Text = .SelectionAddress(iIndex)
            Else
                txtReturnAddress.Text = ""
            End If

        End With

    End Sub

    ''' <summary>
    ''' Writes the controls into mLetterSettings and returns 0, or a nonzero code with
    ''' msErrorDescription set. Combo choices are mapped through ItemData to the stored templates,
    ''' while each combo's visible text goes into the matching Value property. A missing document
    ''' format stops before any other setting is written.
    ''' </summary>
    Public Function CopySettingsFromForm() As Integer
        '
        ' this method fills the object variables from the form
        '
        On Error GoTo ErrorHandler

        Dim iReply As Integer
        Dim i As Integer

        iReply = 0

        ' A SelectedIndex of -1 skips the ItemData lookup and then fails the range check below.
        i = cboDocFormat.SelectedIndex
        If i >= 0 And i < cboDocFormat.Items.Count Then
            Dim xListItem As AccListBoxItem = cboDocFormat.Items(i)
            i = xListItem.ItemData
        End If

        If i >= 0 And i < mDocFormats.Count Then
            mLetterSettings.DocPathAndFile = mDocFormats.DocPathAndFile(i)
        Else
            iReply = -831
            msErrorDescription = "No document format selected."
        End If

        If iReply = 0 Then

            With mLetterSettings

                ' A date typed rather than picked has no index; DateFormat then falls back to the
                ' first pattern while DateFormatValue keeps the typed text.
                i = cboDate.SelectedIndex

                If i >= 0 And i < mlDateCount Then
                    .DateFormat = msDates(i)
                Else
                    .DateFormat = msDates(0)
                End If

                .DateFormatValue = cboDate.Text

                i = cboContactName.SelectedIndex

                ' The unformatted template is stored, not the shown text; with no selection the
                ' first template is used. If the list is empty, Selection(0) raises, and
                ' ErrorHandler turns that into a nonzero code.
                If i >= 0 And i < cboContactName.Items.Count Then
                    Dim xListItem As AccListBoxItem = cboContactName.SelectedItem
                    i = xListItem.ItemData

                    If i >= 0 And i < mContactNames.Selection.Count Then
                        .ContactNameFormat = mContactNames.Selection(i)
                    Else
                        .ContactNameFormat = mContactNames.Selection(0)
                    End If
                Else
                    .ContactNameFormat = mContactNames.Selection(0)
                End If

                .ContactNameValue = cboContactName.Text

                ' With no salutation selected, SalutationFormat keeps its current value and only
                ' SalutationValue is updated from the text.
                i = cboSalutation.SelectedIndex
                If i >= 0 And i < cboSalutation.Items.Count Then
                    Dim xListItem As AccListBoxItem = cboSalutation.SelectedItem
                    i = xListItem.ItemData
                    If i >= 0 And i < mSalutations.Selection.Count Then
                        .SalutationFormat = mSalutations.Selection(i)
                    Else
                        .SalutationFormat = mSalutations.Selection(0)
                    End If
                End If
                .SalutationValue = cboSalutation.Text

                .ClosingValue = cboClosingValue.Text
                .ClosingName = cboClosingName.Text
                .ClosingPosition = cboClosingPosition.Text

                .EncValue = txtEnclosure.Text
                .AttValue = txtAtt.Text
                .CCValue = txtCC.Text
                .EncPrefix = txtEnclosurePrefix.Text
                .AttPrefix = txtAttPrefix.Text
                .CCPrefix = txtCCPrefix.Text
                .EncSeparator = txtSeparator.Text
                .Initials = txtInitials.Text

                .UseInitials = chkUseInitials.Checked

                .UseReturnAddress = chkUseReturnAddress.Checked

                ' The address text is stored only while the checkbox is on; the description is
                ' written either way, so it can be found again on the next setup.
                If .UseReturnAddress Then

                    .ReturnAddressValue = txtReturnAddress.Text
                Else
                    .ReturnAddressValue = ""
                End If

                .ReturnAddressDesc = msReturnAddressDesc

                .UseLetterHead = chkUseLetterHead.Checked
                ' Val reads the leading number, so "3 lines" gives 3 and text without a leading
                ' number gives 0.
                .SkipLineCount = Val(txtSkip.Text)

                .UsePostalReg = chkUsePostalReg.Checked
                .UseBarcode = chkUseBarCode.Checked

                .IsCopyToLog = chkCopyToLog.Checked
                .IsTrackLog = chkLogTrack.Checked
                .TrackText = txtTrack.Text

            End With
        End If

CleanUp:
        On Error Resume Next

        CopySettingsFromForm = iReply
        Exit Function

' Any runtime error becomes a nonzero code that carries only the runtime message.
ErrorHandler:
        msErrorDescription = Err.Description
        iReply = -923
        Resume CleanUp
    End Function
    ''' <summary>
    ''' Opens the list editor on the closing names; on save the new list replaces the local one and
    ''' is sent to the API. A failed save is reported, but the local list keeps the edits for this
    ''' session. The combo is then rebuilt, and the user's current text is restored and reselected
    ''' if it is still in the list.
    ''' </summary>
    Private Sub cmdEditClosingNames_Click(sender As Object, e As EventArgs) Handles cmdEditClosingNames.Click
        On Error Resume Next

        Dim iFSS As Integer

        Dim sTitle As String

        sTitle = "Letter Closing Name"

        Using frmEditForm As New frmAccDataListNew

            With frmEditForm

                iFSS = .SetupForm(sTitle, mClosingNames.Selection, Nothing)
                If iFSS = 0 Then

                    .ShowDialog(Me)

                    If .IsSave Then
                        mClosingNames.Selection = .NewDataList()

                        ' Save the new list to the API
                        Dim request As New SaveListRequest() With
                        {
                            .aid = ApiCredentials.gApiAid,
                            .sid = ApiCredentials.gApiSid,
                            .tzid = TimeZoneInfo.Local.Id,
                            .Key = New ListKey With
                            {
                                .UserID = ApiCredentials.gApiUid,
                                .ListType = ListKey.ListType_Enum.AccMenuLetterClosingNames
                            },
                            .Selection = mClosingNames.Selection
                        }
                        ' The list is sent with the same session credentials as the fetch in
                        ' GetListItems, keyed by the current user and the list type.
                        Dim saveTaskList As New SaveList(ApiHttpClient.gApiHttpClient)

                        Dim rc As Integer = saveTaskList.DoAction(request)

                        If (rc <> 0) Then
                            Call oaMsgBox(Me, "Unable to save the list." & Environment.NewLine &
                                          Environment.NewLine & saveTaskList.HttpError.Message, "")
                        End If

                        Dim sItem As String

                        ' Captured before the reload so the user's choice can be put back after
                        ' the items are replaced.
                        sItem = cboClosingName.Text

                        myLoadClosingNames()
                        cboClosingName.Text = sItem
                        mySetComboBoxIndex(cboClosingName)

                    End If
                Else

                    oaMsgBox(Me, .ErrorDescription, "")

                End If
            End With

        End Using

    End Sub
    ''' <summary>
    ''' Follows the same edit, save and reload sequence as the closing names, for closing positions.
    ''' </summary>
    Private Sub cmdEditClosingPositions_Click(sender As Object, e As EventArgs) Handles cmdEditClosingPositions.Click
        On Error Resume Next

        Dim iFSS As Integer

        Dim sTitle As String

        sTitle = "Letter Closing Position"

        Using frmEditForm As New frmAccDataListNew

            With frmEditForm

                iFSS = .SetupForm(sTitle, mClosingPositions.Selection, Nothing)
                If iFSS = 0 Then

                    .ShowDialog(Me)

                    If .IsSave Then

                        mClosingPositions.Selection = .NewDataList()

                        ' Save the new list to the API
                        Dim request As New SaveListRequest() With
                        {
                            .aid = ApiCredentials.gApiAid,
                            .sid = ApiCredentials.gApiSid,
                            .tzid = TimeZoneInfo.Local.Id,
                            .Key = New ListKey With
                            {
                                .UserID = ApiCredentials.gApiUid,
                                .ListType = ListKey.ListType_Enum.AccMenuLetterClosingPositions
                            },
                            .Selection = mClosingPositions.Selection
                        }
                        Dim saveTaskList As New SaveList(ApiHttpClient.gApiHttpClient)

                        Dim rc As Integer = saveTaskList.DoAction(request)

                        If (rc <> 0) Then
                            Call oaMsgBox(Me, "Unable to save the list." & Environment.NewLine &
                                          Environment.NewLine & saveTaskList.HttpError.Message, "")
                        End If

                        Dim sItem As String

                        sItem = cboClosingPosition.Text

                        myLoadClosingPositions()
                        cboClosingPosition.Text = sItem
                        mySetComboBoxIndex(cboClosingPosition)

                    End If
                Else

                    oaMsgBox(Me, .ErrorDescription, "")

                End If
            End With

        End Using

    End Sub
    ''' <summary>
    ''' Follows the same edit, save and reload sequence for closings, without an insertable field
    ''' list.
    ''' </summary>
    Private Sub cmdEditClosings_Click(sender As Object, e As EventArgs) Handles cmdEditClosings.Click
        On Error Resume Next

        Dim iFSS As Integer

        Dim sTitle As String

        sTitle = "Letter Closing"

        Using frmEditForm As New frmAccDataListNew

            With frmEditForm

                iFSS = .SetupForm(sTitle, mClosings.Selection, Nothing)
                If iFSS = 0 Then

                    .ShowDialog(Me)

                    If .IsSave Then

                        mClosings.Selection = .NewDataList()

                        ' Save the new list to the API
                        Dim request As New SaveListRequest() With
                        {
                            .aid = ApiCredentials.gApiAid,
                            .sid = ApiCredentials.gApiSid,
                            .tzid = TimeZoneInfo.Local.Id,
                            .Key = New ListKey With
                            {
                                .UserID = ApiCredentials.gApiUid,
                                .ListType = ListKey.ListType_Enum.AccMenuLetterClosings
                            },
                            .Selection = mClosings.Selection
                        }
                        Dim saveTaskList As New SaveList(ApiHttpClient.gApiHttpClient)

                        Dim rc As Integer = saveTaskList.DoAction(request)

                        If (rc <> 0) Then
                            Call oaMsgBox(Me, "Unable to save the list." & Environment.NewLine &
                                          Environment.NewLine & saveTaskList.HttpError.Message, "")
                        End If

                        Dim sItem As String

                        sItem = cboClosingValue.Text

                        myLoadClosings()
                        cboClosingValue.Text = sItem
                        mySetComboBoxIndex(cboClosingValue)

                    End If
                Else

                    oaMsgBox(Me, .ErrorDescription, "")

                End If
            End With

        End Using

    End Sub
    ''' <summary>
    ''' Field names offered by the list editor for inserting into addressee and salutation
    ''' templates; the closing editors get Nothing instead. A failure leaves the result Nothing
    ''' under Resume Next.
    ''' </summary>
    Private Function myInsertFieldList() As List(Of String)

        On Error Resume Next

        Dim pName As New AccContactNameFormat

        myInsertFieldList = pName.FormatNameFieldList()

    End Function

    ''' <summary>
    ''' Works like the closing editors but passes the insertable field list; after the reload, the
    ''' restored text is matched against the newly formatted items.
    ''' </summary>
    Private Sub cmdEditContactNames_Click(sender As Object, e As EventArgs) Handles cmdEditContactNames.Click
        On Error Resume Next

        Dim iFSS As Integer
        Dim sTitle As String

        sTitle = "Letter Addressee"

        Using frmEditForm As New frmAccDataListNew

            With frmEditForm
                iFSS = .SetupForm(sTitle, mContactNames.Selection, myInsertFieldList)

                If iFSS = 0 Then

                    .ShowDialog(Me)

                    If .IsSave Then

                        mContactNames.Selection = .NewDataList()

                        ' Save the new list to the API
                        Dim request As New SaveListRequest() With
                        {
                            .aid = ApiCredentials.gApiAid,
                            .sid = ApiCredentials.gApiSid,
                            .tzid = TimeZoneInfo.Local.Id,
                            .Key = New ListKey With
                            {
                                .UserID = ApiCredentials.gApiUid,
                                .ListType = ListKey.ListType_Enum.AccMenuLetterContactNames
                            },
                            .Selection = mContactNames.Selection
                        }
                        Dim saveTaskList As New SaveList(ApiHttpClient.gApiHttpClient)

                        Dim rc As Integer = saveTaskList.DoAction(request)

                        If (rc <> 0) Then
                            Call oaMsgBox(Me, "Unable to save the list." & Environment.NewLine &
                                          Environment.NewLine & saveTaskList.HttpError.Message, "")
                        End If

                        Dim sItem As String
                        sItem = cboContactName.Text

                        myLoadContactNames()
                        cboContactName.Text = sItem

                        mySetComboBoxIndex(cboContactName)

                    End If
                Else

                    oaMsgBox(Me, .ErrorDescription, "")

                End If

            End With

        End Using

    End Sub
    ''' <summary>
    ''' Opens the return-address editor at the current description. On OK the chosen description is
    ''' taken and the address is turned on. On cancel the current description is kept if it is still
    ''' in the list; otherwise the return address is turned off and cleared. Each branch refreshes
    ''' the checkbox and the address box.
    ''' </summary>
    Private Sub cmdEditRetAddr_Click(sender As Object, e As EventArgs) Handles cmdEditRetAddr.Click
        On Error Resume Next

        Dim i As Integer

        ' i stays 0, the first entry, when the current description is not found.
        i = 0
        mReturnAddress.IsDescInSelection(msReturnAddressDesc, i)

        Using fForm As New frmRetAddr1Api
            With fForm
                .SetupForm(mReturnAddress, i, True)
                .ShowDialog(Me)

                If .IsOK Then
                    msReturnAddressDesc = .SelectedDescription()
                    mbUseReturnAddress = True
                    mySetupRetAddr()
                ElseIf mReturnAddress.IsDescInSelection(msReturnAddressDesc, i) Then
                    mbUseReturnAddress = True
                    msReturnAddressDesc = mReturnAddress(i)
                    mySetupRetAddr()
                Else
                    mbUseReturnAddress = False
                    msReturnAddressDesc = ""
                    mySetupRetAddr()
                End If
            End With
            fForm.Close()
        End Using

    End Sub
    ''' <summary>
    ''' Follows the same edit, save and reload sequence as the addressee list, for salutations, with
    ''' the field list available.
    ''' </summary>
    Private Sub cmdEditSalutations_Click(sender As Object, e As EventArgs) Handles cmdEditSalutations.Click

        On Error Resume Next

        Dim iFSS As Integer

        Dim sTitle As String

        sTitle = "Letter Salutation"

        Using frmEditForm As New frmAccDataListNew

            With frmEditForm
                iFSS = .SetupForm(sTitle, mSalutations.Selection, myInsertFieldList)

                If iFSS = 0 Then

                    .ShowDialog(Me)

                    If .IsSave Then

                        mSalutations.Selection = .NewDataList()

                        ' Save the new list to the API
                        Dim request As New SaveListRequest() With
                        {
                            .aid = ApiCredentials.gApiAid,
                            .sid = ApiCredentials.gApiSid,
                            .tzid = TimeZoneInfo.Local.Id,
                            .Key = New ListKey With
                            {
                                .UserID = ApiCredentials.gApiUid,
                                .ListType = ListKey.ListType_Enum.AccMenuLetterSalutations
                            },
                            .Selection = mSalutations.Selection
                        }
                        Dim saveTaskList As New SaveList(ApiHttpClient.gApiHttpClient)

                        Dim rc As Integer = saveTaskList.DoAction(request)

                        If (rc <> 0) Then
                            Call oaMsgBox(Me, "Unable to save the list." & Environment.NewLine &
                                          Environment.NewLine & saveTaskList.HttpError.Message, "")
                        End If

                        Dim sItem As String
                        sItem = cboSalutation.Text

                        myLoadSalutations()
                        cboSalutation.Text = sItem
                        mySetComboBoxIndex(cboSalutation)

                    End If
                Else

                    oaMsgBox(Me, .ErrorDescription, "")

                End If

            End With

        End Using

    End Sub
    ''' <summary>
    ''' Selects all the tracking text on entry, so typing replaces it.
    ''' </summary>
    Private Sub txtTrack_Enter(sender As Object, e As EventArgs) Handles txtTrack.Enter
        On Error Resume Next

        txtTrack.SelectionStart = 0
        txtTrack.SelectionLength = txtTrack.Text.Length
    End Sub


    ''' <summary>
    ''' Replaces all six list objects with new empty ones and asks the API for every list in one
    ''' batched request, keyed by user and list type. On an HTTP failure it sets the message and
    ''' returns with the lists still empty. Results are matched by ListType, not by position, so a
    ''' result with no Key, or a type that is not returned, leaves that list empty.
    ''' </summary>
    Private Function GetListItems() As Integer
        ' Return Codes:
        '   0    -   Success
        '   -101 -   Api Error

        ' Initialize the list objects.
        mReturnAddress = New ReturnAddressEx

        mSalutations = New ListItemsEx
        mContactNames = New ListItemsEx
        mClosings = New ListItemsEx
        mClosingNames = New ListItemsEx
        mClosingPositions = New ListItemsEx

        ' Build the request object (with the filter settings)
        Dim request As New GetListsRequest() With
        {
            .aid = ApiCredentials.gApiAid,
            .sid = ApiCredentials.gApiSid,
            .tzid = TimeZoneInfo.Local.Id,
            .Requests = New List(Of GetListRequest)
        }

        ' Salutations
        request.Requests.Add(New GetListRequest With
        {
            .aid = ApiCredentials.gApiAid,
            .sid = ApiCredentials.gApiSid,
            .tzid = TimeZoneInfo.Local.Id,
            .Key = New ListKey With
        {
            .UserID = ApiCredentials.gApiUid,
            .ListType = ListKey.ListType_Enum.AccMenuLetterSalutations
        }
        })

        ' ContactNames
        request.Requests.Add(New GetListRequest With
        {
            .aid = ApiCredentials.gApiAid,
            .sid = ApiCredentials.gApiSid,
            .tzid = TimeZoneInfo.Local.Id,
            .Key = New ListKey With
        {
            .UserID = ApiCredentials.gApiUid,
            .ListType = ListKey.ListType_Enum.AccMenuLetterContactNames
        }
        })

        ' Closings
        request.Requests.Add(New GetListRequest With
        {
            .aid = ApiCredentials.gApiAid,
            .sid = ApiCredentials.gApiSid,
            .tzid = TimeZoneInfo.Local.Id,
            .Key = New ListKey With
        {
            .UserID = ApiCredentials.gApiUid,
            .ListType = ListKey.ListType_Enum.AccMenuLetterClosings
        }
        })

        ' Closing Names
        request.Requests.Add(New GetListRequest With
        {
            .aid = ApiCredentials.gApiAid,
            .sid = ApiCredentials.gApiSid,
            .tzid = TimeZoneInfo.Local.Id,
            .Key = New ListKey With
        {
            .UserID = ApiCredentials.gApiUid,
            .ListType = ListKey.ListType_Enum.AccMenuLetterClosingNames
        }
        })

        ' Closing Positions
        request.Requests.Add(New GetListRequest With
        {
            .aid = ApiCredentials.gApiAid,
            .sid = ApiCredentials.gApiSid,
            .tzid = TimeZoneInfo.Local.Id,
            .Key = New ListKey With
        {
            .UserID = ApiCredentials.gApiUid,
            .ListType = ListKey.ListType_Enum.AccMenuLetterClosingPositions
        }
        })

        ' Return Address
        request.Requests.Add(New GetListRequest With
        {
            .aid = ApiCredentials.gApiAid,
            .sid = ApiCredentials.gApiSid,
            .tzid = TimeZoneInfo.Local.Id,
            .Key = New ListKey With
        {
            .UserID = ApiCredentials.gApiUid,
            .ListType = ListKey.ListType_Enum.ReturnAddress
        }
        })

        Dim getTaskLists As New GetLists(ApiHttpClient.gApiHttpClient)

        If (getTaskLists.DoAction(request) <> 0) Then
            msErrorDescription = "Unable to get the lists." & Environment.NewLine &
            Environment.NewLine & getTaskLists.HttpError.Message
            Return -101

        End If

        ' Assign the results to the appropriate objects.
        Dim results As GetListsResult = getTaskLists.ResultObject

        ' Results?.Count gives Nothing when Results is Nothing, and the comparison then counts as
        ' False, so the loop is skipped.
        If results.Results?.Count > 0 Then
            For Each element As GetListResult In results.Results
                If element.Key IsNot Nothing Then
                    Select Case element.Key.ListType
                        Case ListKey.ListType_Enum.AccMenuLetterContactNames
                            With mContactNames
                                .UserID = element.Key.UserID
                                .Selection = element.Selection
                                ' CleanList runs after the new Selection is assigned, so it acts
                                ' on the fetched entries.
                                .CleanList()
                            End With

                        Case ListKey.ListType_Enum.AccMenuLetterSalutations
                            With mSalutations
                                .UserID = element.Key.UserID
                                .Selection = element.Selection
                                .CleanList()
                            End With

                        Case ListKey.ListType_Enum.AccMenuLetterClosings
                            With mClosings
                                .UserID = element.Key.UserID
                                .Selection = element.Selection
                                .CleanList()
                            End With

                        Case ListKey.ListType_Enum.AccMenuLetterClosingNames
                            With mClosingNames
                                .UserID = element.Key.UserID
                                .Selection = element.Selection
                                .CleanList()
                            End With

                        Case ListKey.ListType_Enum.AccMenuLetterClosingPositions
                            With mClosingPositions
                                .UserID = element.Key.UserID
                                .Selection = element.Selection
                                .CleanList()
                            End With

                        Case ListKey.ListType_Enum.ReturnAddress
                            With mReturnAddress
                                .UserID = element.Key.UserID
                                .Selection = element.Selection
                                .CleanList()
                            End With
                    End Select
                End If
            Next
        End If

        Return 0
    End Function

End Class
End Namespace
