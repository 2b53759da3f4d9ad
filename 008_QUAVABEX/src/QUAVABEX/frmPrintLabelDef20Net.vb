' Shows one label print definition in a dialog so it can be viewed or edited, and writes the edits
' back only when OK passes validation. SetupForm must be called first: it stores the definition in
' mPrintDef, widens spinner limits for the unit mode, fills the category and font lists, loads the
' definition into the controls through MyPrintDefToForm and paints the previews. The three frame
' tabs are handled by index 0 to 2, with helper methods mapping each index to that frame's own
' controls. cmdOK_Click validates and calls MyFormToPrintDef, and the caller reads IsSaved after
' the form hides itself.
Namespace QUAVABEX
''' <summary>
''' Both OK and Cancel hide the form rather than close it, so the instance and IsSaved stay readable
''' by the caller afterwards.
''' </summary>
Public Class frmPrintLabelDef20Net

    'PURPOSE: Contains the form input for a laser label definition
    Private mPrintDef As PrintDefLabelFormat

    ''' <summary>
    ''' True only after cmdOK_Click passes every check and runs MyFormToPrintDef; SetupForm and
    ''' Cancel reset it to False.
    ''' </summary>
    Private _IsSaved As Boolean
    Public ReadOnly Property IsSaved() As Boolean
        Get
            IsSaved = _IsSaved
        End Get
    End Property

    ''' <summary>
    ''' Must run before the form is shown, because every handler relies on mPrintDef. On Error
    ''' Resume Next skips any failing step and carries on with the rest, so the function returns 0
    ''' on every path and the return value does not report failures.
    ''' </summary>
    Public Function SetupForm(ByVal uPrintDef As PrintDefLabelFormat, ByVal sCategories As List(Of String)) As Integer

        Dim bDoInch As Boolean
        Dim oNextCategory As String
        Dim typInstalledFonts As Drawing.Text.InstalledFontCollection
        Dim oFamilies() As System.Drawing.FontFamily
        Dim oFamily As System.Drawing.FontFamily
        Dim bEnabled As Boolean

        Dim oDrawLab As AccGDIDrawPrintLabelPreview

        On Error Resume Next

        ' Reset so a reused instance does not report a save from an earlier session.
        _IsSaved = False
        Me.Icon = My.Resources.ico101
        mPrintDef = uPrintDef

        ' When IsSizeUnits_Millimeters is True, each size spinner steps by 1 and its Maximum goes
        ' through ConvertFromInchesDec with True, the same call MyPrintDefToForm applies to the
        ' values, so limits and values share one unit. This must come before MyPrintDefToForm: a
        ' NumericUpDown rejects a Value above its Maximum, and under Resume Next that assignment
        ' would silently keep the old value. Minimum is not changed, and the count spinners
        ' sptNumAcross and sptNumDown are not converted.
        bDoInch = mPrintDef.IsSizeUnits_Millimeters
        If bDoInch Then
            sptTopMargin.Increment = 1
            sptTopMargin.Maximum = ConvertFromInchesDec(CSng(sptTopMargin.Maximum), True)

            sptSideMargin.Increment = 1
            sptSideMargin.Maximum = ConvertFromInchesDec(CSng(sptSideMargin.Maximum), True)

            sptVertPitch.Increment = 1
            sptVertPitch.Maximum = ConvertFromInchesDec(CSng(sptVertPitch.Maximum), True)

            sptHorizPitch.Increment = 1
            sptHorizPitch.Maximum = ConvertFromInchesDec(CSng(sptHorizPitch.Maximum), True)

            sptPageHeight.Increment = 1
            sptPageHeight.Maximum = ConvertFromInchesDec(CSng(sptPageHeight.Maximum), True)

            sptPageWidth.Increment = 1
            sptPageWidth.Maximum = ConvertFromInchesDec(CSng(sptPageWidth.Maximum), True)

            sptLabelHeight.Increment = 1
            sptLabelHeight.Maximum = ConvertFromInchesDec(CSng(sptLabelHeight.Maximum), True)

            sptLabelWidth.Increment = 1
            sptLabelWidth.Maximum = ConvertFromInchesDec(CSng(sptLabelWidth.Maximum), True)

            sptFrameTopMarginAF.Increment = 1
            sptFrameTopMarginAF.Maximum = ConvertFromInchesDec(CSng(sptFrameTopMarginAF.Maximum), True)

            sptFrameLeftMarginAF.Increment = 1
            sptFrameLeftMarginAF.Maximum = ConvertFromInchesDec(CSng(sptFrameLeftMarginAF.Maximum), True)

            sptFrameHeightAF.Increment = 1
            sptFrameHeightAF.Maximum = ConvertFromInchesDec(CSng(sptFrameHeightAF.Maximum), True)

            sptFrameWidthAF.Increment = 1
            sptFrameWidthAF.Maximum = ConvertFromInchesDec(CSng(sptFrameWidthAF.Maximum), True)

            sptFrameTopMarginRA.Increment = 1
            sptFrameTopMarginRA.Maximum = ConvertFromInchesDec(CSng(sptFrameTopMarginRA.Maximum), True)

            sptFrameLeftMarginRA.Increment = 1
            sptFrameLeftMarginRA.Maximum = ConvertFromInchesDec(CSng(sptFrameLeftMarginRA.Maximum), True)

            sptFrameHeightRA.Increment = 1
            sptFrameHeightRA.Maximum = ConvertFromInchesDec(CSng(sptFrameHeightRA.Maximum), True)

            sptFrameWidthRA.Increment = 1
            sptFrameWidthRA.Maximum = ConvertFromInchesDec(CSng(sptFrameWidthRA.Maximum), True)

            sptFrameTopMarginOT.Increment = 1
            sptFrameTopMarginOT.Maximum = ConvertFromInchesDec(CSng(sptFrameTopMarginOT.Maximum), True)

            sptFrameLeftMarginOT.Increment = 1
            sptFrameLeftMarginOT.Maximum = ConvertFromInchesDec(CSng(sptFrameLeftMarginOT.Maximum), True)

            sptFrameHeightOT.Increment = 1
            sptFrameHeightOT.Maximum = ConvertFromInchesDec(CSng(sptFrameHeightOT.Maximum), True)

            sptFrameWidthOT.Increment = 1
            sptFrameWidthOT.Maximum = ConvertFromInchesDec(CSng(sptFrameWidthOT.Maximum), True)

        End If


        ' Editable definitions get the category combo filled from sCategories, skipping Nothing
        ' and blank entries but not duplicates. Read-only definitions get an empty combo.
        bEnabled = Not (mPrintDef.IsReadOnly)
        If bEnabled Then
            For Each oNextCategory In sCategories
                If Not String.IsNullOrWhiteSpace(oNextCategory) Then
                    cboCategory.Items.Add(oNextCategory)
                End If
            Next oNextCategory
        End If
        ' The combo and the text box swap visibility, so only one category control shows at a
        ' time.
        cboCategory.Visible = bEnabled
        txtCategory.Visible = Not bEnabled
        If bEnabled Then
            DescLab.Text = "Note: The Format specified above MUST be unique."
        Else
            DescLab.Text = "This definition cannot be edited.  However, you can use the Create New button on the Wizard screen to create a new format based on this format.  Formats you create using the Create New button can be edited."
        End If

        ' Every editing control follows bEnabled. The Enabled state of the pitch spinners and the
        ' visibility of the field lists and insert buttons are overridden later by
        ' MyPrintDefToForm and InitSpinners according to the loaded data.
        sptTopMargin.Enabled = bEnabled
        sptSideMargin.Enabled = bEnabled
        sptVertPitch.Enabled = bEnabled
        sptHorizPitch.Enabled = bEnabled
        sptPageHeight.Enabled = bEnabled
        sptPageWidth.Enabled = bEnabled

        sptLabelHeight.Enabled = bEnabled
        sptLabelWidth.Enabled = bEnabled
        sptNumDown.Enabled = bEnabled
        sptNumAcross.Enabled = bEnabled

        sptFrameTopMarginAF.Enabled = bEnabled
        sptFrameLeftMarginAF.Enabled = bEnabled
        sptFrameHeightAF.Enabled = bEnabled
        sptFrameWidthAF.Enabled = bEnabled

        sptFrameTopMarginRA.Enabled = bEnabled
        sptFrameLeftMarginRA.Enabled = bEnabled
        sptFrameHeightRA.Enabled = bEnabled
        sptFrameWidthRA.Enabled = bEnabled

        sptFrameTopMarginOT.Enabled = bEnabled
        sptFrameLeftMarginOT.Enabled = bEnabled
        sptFrameHeightOT.Enabled = bEnabled
        sptFrameWidthOT.Enabled = bEnabled

        chkFrameActive0.Enabled = bEnabled
        FrameText0.ReadOnly = Not (bEnabled)
        cmdInsertField0.Visible = bEnabled
        FieldList0.Visible = bEnabled

        chkFrameActive1.Enabled = bEnabled
        FrameText1.ReadOnly = Not (bEnabled)
        cmdInsertField1.Visible = bEnabled
        FieldList1.Visible = bEnabled

        chkFrameActive2.Enabled = bEnabled
        FrameText2.ReadOnly = Not (bEnabled)
        cmdInsertField2.Visible = bEnabled
        FieldList2.Visible = bEnabled

        txtFormatName.ReadOnly = Not (bEnabled)

        cboFont0.Enabled = bEnabled
        cboFont1.Enabled = bEnabled
        cboFont2.Enabled = bEnabled

        numFont0.Enabled = bEnabled
        numFont1.Enabled = bEnabled
        numFont2.Enabled = bEnabled

        chkFontBold0.Enabled = bEnabled
        chkFontBold1.Enabled = bEnabled
        chkFontBold2.Enabled = bEnabled

        chkFontItalics0.Enabled = bEnabled
        chkFontItalics1.Enabled = bEnabled
        chkFontItalics2.Enabled = bEnabled

        ' Hiding OK removes the only path in this class that sets _IsSaved to True.
        cmdOK.Visible = bEnabled

        ' Each installed font family name is added to all three font combos before
        ' MyPrintDefToForm runs, because that method selects a frame's font by searching these
        ' items. The collection is disposed once the names are copied.
        typInstalledFonts = New Drawing.Text.InstalledFontCollection
        oFamilies = typInstalledFonts.Families
        For Each oFamily In oFamilies
            cboFont0.Items.Add(oFamily.Name)
            cboFont1.Items.Add(oFamily.Name)
            cboFont2.Items.Add(oFamily.Name)
        Next
        typInstalledFonts.Dispose()


        MyPrintDefToForm()

        ' The previews are painted once here; no handler in this class repaints them when values
        ' change.
        oDrawLab = New AccGDIDrawPrintLabelPreview
        oDrawLab.PaintSheet(picPreviewSheet)
        oDrawLab.PaintFrame(picPreviewFrame0)
        oDrawLab.PaintFrame(picPreviewFrame1)
        oDrawLab.PaintFrame(picPreviewFrame2)

        SetupForm = 0
        Exit Function

    End Function

    ''' <summary>
    ''' Leaves mPrintDef unchanged because MyFormToPrintDef is not called. It hides instead of
    ''' closing, so the caller can still read IsSaved as False.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        On Error Resume Next

        _IsSaved = False
        Me.Hide()

        Exit Sub

    End Sub

    ''' <summary>
    ''' Horizontal pitch can be edited only with two or more labels across; with one it is disabled,
    ''' though MyFormToPrintDef still saves its value. Nothing happens before SetupForm assigns
    ''' mPrintDef, or for read-only definitions, whose spinners stay disabled. Because mPrintDef is
    ''' set before loading, this also fires while MyPrintDefToForm sets the count.
    ''' </summary>
    Private Sub sptNumAcross_ValueChange(sender As Object, e As EventArgs) Handles sptNumAcross.ValueChanged

        On Error Resume Next

        If mPrintDef Is Nothing Then
            'Do nothing
        ElseIf mPrintDef.IsReadOnly Then
            'Do nothing
        Else
            If (sptNumAcross.Value < 2) Then
                sptHorizPitch.Enabled = False
            Else
                sptHorizPitch.Enabled = True
            End If
        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' Same rule as sptNumAcross_ValueChange but for vertical pitch: fewer than two labels down,
    ''' e.g. NumDown = 1, disables sptVertPitch.
    ''' </summary>
    Private Sub sptNumDown_ValueChange(sender As Object, e As EventArgs) Handles sptNumDown.ValueChanged

        On Error Resume Next

        If mPrintDef Is Nothing Then
            'Do nothing
        ElseIf mPrintDef.IsReadOnly Then
            'Do nothing
        Else
            If (sptNumDown.Value < 2) Then
                sptVertPitch.Enabled = False
            Else
                sptVertPitch.Enabled = True
            End If
        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' Applies both pitch rules once after loading, because ValueChanged fires only when a value
    ''' actually changes. Without this, a loaded count equal to the control's existing value would
    ''' leave the Enabled state that SetupForm set from bEnabled.
    ''' </summary>
    Private Sub InitSpinners()

        On Error Resume Next

        If mPrintDef.IsReadOnly Then
            'Do nothing
        Else
            If (sptNumAcross.Value < 2) Then
                sptHorizPitch.Enabled = False
            Else
                sptHorizPitch.Enabled = True
            End If

            If (sptNumDown.Value < 2) Then
                sptVertPitch.Enabled = False
            Else
                sptVertPitch.Enabled = True
            End If

        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' The three insert buttons and the three list double-click handlers below all call
    ''' MyInsertField with the list and text box of the same frame index.
    ''' </summary>
    Private Sub cmdInsertField0_Click(sender As Object, e As EventArgs) Handles cmdInsertField0.Click

        On Error Resume Next

        MyInsertField(FieldList0, FrameText0)

        Exit Sub

    End Sub

    Private Sub cmdInsertField1_Click(sender As Object, e As EventArgs) Handles cmdInsertField1.Click

        On Error Resume Next

        MyInsertField(FieldList1, FrameText1)

        Exit Sub

    End Sub

    Private Sub cmdInsertField2_Click(sender As Object, e As EventArgs) Handles cmdInsertField2.Click

        On Error Resume Next

        MyInsertField(FieldList2, FrameText2)

        Exit Sub

    End Sub


    ''' <summary>
    ''' Replaces the text box's current selection with the chosen field name in upper case, or
    ''' inserts it at the caret when nothing is selected; e.g. a selected item "&lt;Name&gt;"
    ''' inserts "&lt;NAME&gt;". With no list selection nothing is inserted, but focus still returns
    ''' to the text box so typing can continue.
    ''' </summary>
    Private Sub MyInsertField(ByRef uListBox As ListBox, ByRef uTextBox As TextBox)

        On Error Resume Next

        If (uListBox.SelectedIndex >= 0) Then
            uTextBox.SelectedText = uListBox.SelectedItem.ToString.ToUpper
        End If
        uTextBox.Focus()

        Exit Sub

    End Sub
    Private Sub FieldList0_DoubleClick(sender As Object, e As EventArgs) Handles FieldList0.DoubleClick

        On Error Resume Next

        MyInsertField(FieldList0, FrameText0)

        Exit Sub

    End Sub

    Private Sub FieldList1_DoubleClick(sender As Object, e As EventArgs) Handles FieldList1.DoubleClick

        On Error Resume Next

        MyInsertField(FieldList1, FrameText1)

        Exit Sub

    End Sub

    Private Sub FieldList2_DoubleClick(sender As Object, e As EventArgs) Handles FieldList2.DoubleClick

        On Error Resume Next

        MyInsertField(FieldList2, FrameText2)

        Exit Sub

    End Sub

    ''' <summary>
    ''' Copies every control back into mPrintDef, the reverse of MyPrintDefToForm; read-only
    ''' definitions are left unchanged. Sizes go through ConvertToInches with the same
    ''' IsSizeUnits_Millimeters flag that was used when loading, so saving mirrors the conversion
    ''' made on load.
    ''' </summary>
    Private Sub MyFormToPrintDef()

        Dim bSizeInch As Boolean
        Dim lItr As Integer
        Dim oPrintDef As PrintDefLabelFormat

        On Error Resume Next

        oPrintDef = mPrintDef
        If oPrintDef.IsReadOnly Then
            'Do nothing
        Else
            ' Category and format names are trimmed. The category comes from the combo's Text, so
            ' a typed name that is not in the list is accepted.
            oPrintDef.CategoryName = cboCategory.Text.Trim
            oPrintDef.FormatName = txtFormatName.Text.Trim

            bSizeInch = oPrintDef.IsSizeUnits_Millimeters


            oPrintDef.TopMargin = ConvertToInches(CSng(sptTopMargin.Value), bSizeInch)
            oPrintDef.SideMargin = ConvertToInches(CSng(sptSideMargin.Value), bSizeInch)
            oPrintDef.VertPitch = ConvertToInches(CSng(sptVertPitch.Value), bSizeInch)
            oPrintDef.HorizPitch = ConvertToInches(CSng(sptHorizPitch.Value), bSizeInch)

            oPrintDef.LabelHeight = ConvertToInches(CSng(sptLabelHeight.Value), bSizeInch)
            oPrintDef.LabelWidth = ConvertToInches(CSng(sptLabelWidth.Value), bSizeInch)
            ' CInt rounds a fractional spinner value to the nearest integer, with ties going to
            ' the even number.
            oPrintDef.NumAcross = CInt(sptNumAcross.Value)
            oPrintDef.NumDown = CInt(sptNumDown.Value)

            oPrintDef.PageHeight = ConvertToInches(CSng(sptPageHeight.Value), bSizeInch)
            oPrintDef.PageWidth = ConvertToInches(CSng(sptPageWidth.Value), bSizeInch)

            ' Indexes 0, 1 and 2 map to the AF, RA and OT spinner sets and to FrameText0 to
            ' FrameText2. For any index above 2, the geometry and text are left alone, but
            ' IsActive becomes False and the font fields get the helpers' defaults: an empty name,
            ' size 0, and neither bold nor italic.
            For lItr = 0 To (oPrintDef.FrameCount - 1)

                oPrintDef.Frames(lItr).IsActive = GetIsFrameActiveChecked(lItr)

                Select Case lItr
                    Case 0
                        oPrintDef.Frames(lItr).TopMargin = ConvertToInches(CSng(sptFrameTopMarginAF.Value), bSizeInch)
                        oPrintDef.Frames(lItr).LeftMargin = ConvertToInches(CSng(sptFrameLeftMarginAF.Value), bSizeInch)
                        oPrintDef.Frames(lItr).FrameHeight = ConvertToInches(CSng(sptFrameHeightAF.Value), bSizeInch)
                        oPrintDef.Frames(lItr).FrameWidth = ConvertToInches(CSng(sptFrameWidthAF.Value), bSizeInch)
                        ' Lines takes the text as edited, so a <RetAddr> or <RETADDR> tag stripped
                        ' by MyPrintDefToForm is not present in the saved text.
                        oPrintDef.Frames(lItr).Lines = FrameText0.Text
                    Case 1
                        oPrintDef.Frames(lItr).TopMargin = ConvertToInches(CSng(sptFrameTopMarginRA.Value), bSizeInch)
                        oPrintDef.Frames(lItr).LeftMargin = ConvertToInches(CSng(sptFrameLeftMarginRA.Value), bSizeInch)
                        oPrintDef.Frames(lItr).FrameHeight = ConvertToInches(CSng(sptFrameHeightRA.Value), bSizeInch)
                        oPrintDef.Frames(lItr).FrameWidth = ConvertToInches(CSng(sptFrameWidthRA.Value), bSizeInch)
                        oPrintDef.Frames(lItr).Lines = FrameText1.Text
                    Case 2
                        oPrintDef.Frames(lItr).TopMargin = ConvertToInches(CSng(sptFrameTopMarginOT.Value), bSizeInch)
                        oPrintDef.Frames(lItr).LeftMargin = ConvertToInches(CSng(sptFrameLeftMarginOT.Value), bSizeInch)
                        oPrintDef.Frames(lItr).FrameHeight = ConvertToInches(CSng(sptFrameHeightOT.Value), bSizeInch)
                        oPrintDef.Frames(lItr).FrameWidth = ConvertToInches(CSng(sptFrameWidthOT.Value), bSizeInch)
                        oPrintDef.Frames(lItr).Lines = FrameText2.Text
                End Select

                oPrintDef.Frames(lItr).Font.FontName = MyFontFaceName(lItr)
                oPrintDef.Frames(lItr).Font.FontPointSize = MyFontPointSize(lItr)
                oPrintDef.Frames(lItr).Font.FontBold = MyFontBold(lItr)
                oPrintDef.Frames(lItr).Font.FontItalic = MyFontItalic(lItr)

            Next lItr

        End If

        oPrintDef = Nothing

        Exit Sub

    End Sub

    ''' <summary>
    ''' Returns the selected font family name for a frame index, or an empty string for an index
    ''' outside 0 to 2. If no item is selected, SelectedItem is Nothing and ToString raises an
    ''' error; Resume Next skips that assignment, so the empty string is returned.
    ''' </summary>
    Private Function MyFontFaceName(ByVal index As Integer) As String

        Dim sRetVal As String

        On Error Resume Next

        sRetVal = ""

        Select Case index
            Case 0
                sRetVal = cboFont0.SelectedItem.ToString
            Case 1
                sRetVal = cboFont1.SelectedItem.ToString
            Case 2
                sRetVal = cboFont2.SelectedItem.ToString
        End Select

        Return sRetVal

    End Function
    ''' <summary>
    ''' Returns the point size from the frame's numeric control, narrowed from Decimal to Single, or
    ''' 0 for an index outside 0 to 2.
    ''' </summary>
    Private Function MyFontPointSize(ByVal lIndex As Integer) As Single

        Dim sRetVal As Single

        On Error Resume Next

        sRetVal = 0.0

        Select Case lIndex
            Case 0
                sRetVal = CSng(numFont0.Value)
            Case 1
                sRetVal = CSng(numFont1.Value)
            Case 2
                sRetVal = CSng(numFont2.Value)

        End Select

        Return sRetVal

    End Function

    ''' <summary>
    ''' Returns the bold flag for a frame index, or False when the index is outside 0 to 2.
    ''' </summary>
    Private Function MyFontBold(ByVal lIndex As Integer) As Boolean

        Dim bRetVal As Boolean

        On Error Resume Next

        bRetVal = False

        Select Case lIndex
            Case 0
                bRetVal = (chkFontBold0.Checked)
            Case 1
                bRetVal = (chkFontBold1.Checked)
            Case 2
                bRetVal = (chkFontBold2.Checked)
        End Select

        Return bRetVal

    End Function

    ''' <summary>
    ''' Returns the italic flag for a frame index, or False when the index is outside 0 to 2.
    ''' </summary>
    Private Function MyFontItalic(ByVal lIndex As Integer) As Boolean

        Dim bRetVal As Boolean

        On Error Resume Next

        bRetVal = False

        Select Case lIndex
            Case 0
                bRetVal = (chkFontItalics0.Checked)
            Case 1
                bRetVal = (chkFontItalics1.Checked)
            Case 2
                bRetVal = (chkFontItalics2.Checked)
        End Select

        Return bRetVal

    End Function

    ''' <summary>
    ''' Each frame's active checkbox calls chkFrameActiveClick with its index, including when
    ''' MyPrintDefToForm changes Checked in code.
    ''' </summary>
    Private Sub chkFrameActive0_CheckStateChanged(sender As Object, e As EventArgs) Handles chkFrameActive0.CheckedChanged

        On Error Resume Next

        chkFrameActiveClick(0)

        Exit Sub

    End Sub

    Private Sub chkFrameActive1_CheckStateChanged(sender As Object, e As EventArgs) Handles chkFrameActive1.CheckedChanged

        On Error Resume Next

        chkFrameActiveClick(1)

        Exit Sub

    End Sub

    Private Sub chkFrameActive2_CheckStateChanged(sender As Object, e As EventArgs) Handles chkFrameActive2.CheckedChanged

        On Error Resume Next

        chkFrameActiveClick(2)

        Exit Sub

    End Sub

    ''' <summary>
    ''' Shows a frame's control panel only while its active box is checked. Hiding the panel does
    ''' not clear its controls, and MyFormToPrintDef still saves their values.
    ''' </summary>
    Private Sub chkFrameActiveClick(ByVal Index As Integer)

        Dim bChecked As Boolean

        On Error Resume Next

        bChecked = GetIsFrameActiveChecked(Index)

        Select Case Index
            Case 0
                picFrameControls0.Visible = bChecked
            Case 1
                picFrameControls1.Visible = bChecked
            Case 2
                picFrameControls2.Visible = bChecked
        End Select


    End Sub

    ''' <summary>
    ''' Loads mPrintDef into every control, converting stored sizes with ConvertFromInchesDec and
    ''' the unit flag. For read-only definitions the category goes to txtCategory, otherwise to the
    ''' combo's Text, which need not match a list item. It relies on SetupForm having already set
    ''' the spinner maximums and filled the font combos.
    ''' </summary>
    Private Sub MyPrintDefToForm()

        Dim lItr As Integer
        Dim lErr As Integer
        Dim lStart As Integer
        Dim sTemp As String
        Dim sThis As String
        Dim sToFind As String
        Dim oFldList As ListBox
        Dim oTextBox As TextBox
        Dim oBtnInsertFld As Button
        Dim bSizeInch As Boolean
        Dim oPrintDef As PrintDefLabelFormat
        Dim bEnabled As Boolean


        On Error Resume Next

        sTemp = ""
        sThis = ""
        sToFind = ""
        oFldList = Nothing
        oTextBox = Nothing
        oBtnInsertFld = Nothing

        oPrintDef = mPrintDef
        bSizeInch = oPrintDef.IsSizeUnits_Millimeters
        bEnabled = Not (mPrintDef.IsReadOnly)

        If bEnabled Then
            cboCategory.Text = oPrintDef.CategoryName
        Else
            txtCategory.Text = oPrintDef.CategoryName
        End If
        txtFormatName.Text = oPrintDef.FormatName
        sptTopMargin.Value = ConvertFromInchesDec(oPrintDef.TopMargin, bSizeInch)
        sptSideMargin.Value = ConvertFromInchesDec(oPrintDef.SideMargin, bSizeInch)
        sptVertPitch.Value = ConvertFromInchesDec(oPrintDef.VertPitch, bSizeInch)
        sptHorizPitch.Value = ConvertFromInchesDec(oPrintDef.HorizPitch, bSizeInch)
        sptLabelHeight.Value = ConvertFromInchesDec(oPrintDef.LabelHeight, bSizeInch)
        sptLabelWidth.Value = ConvertFromInchesDec(oPrintDef.LabelWidth, bSizeInch)
        sptNumAcross.Value = oPrintDef.NumAcross
        sptNumDown.Value = oPrintDef.NumDown
        sptPageHeight.Value = ConvertFromInchesDec(oPrintDef.PageHeight, bSizeInch)
        sptPageWidth.Value = ConvertFromInchesDec(oPrintDef.PageWidth, bSizeInch)

        For lItr = 0 To (oPrintDef.FrameCount - 1)

            ' Setting Checked raises CheckedChanged only when the value changes, so
            ' chkFrameActiveClick is also called directly to make the panel match in every case,
            ' e.g. an inactive frame whose box was already unchecked.
            SetFrameActiveChecked(lItr, oPrintDef.Frames(lItr).IsActive)
            chkFrameActiveClick(lItr)
            Select Case lItr
                Case 0
                    oFldList = FieldList0
                    oTextBox = FrameText0
                    oBtnInsertFld = cmdInsertField0
                    sptFrameTopMarginAF.Value = ConvertFromInchesDec(oPrintDef.Frames(lItr).TopMargin, bSizeInch)
                    sptFrameLeftMarginAF.Value = ConvertFromInchesDec(oPrintDef.Frames(lItr).LeftMargin, bSizeInch)
                    sptFrameHeightAF.Value = ConvertFromInchesDec(oPrintDef.Frames(lItr).FrameHeight, bSizeInch)
                    sptFrameWidthAF.Value = ConvertFromInchesDec(oPrintDef.Frames(lItr).FrameWidth, bSizeInch)
                Case 1

                    oFldList = FieldList1 : oTextBox = FrameText1 : oBtnInsertFld = cmdInsertField1
                    sptFrameTopMarginRA.Value = ConvertFromInchesDec(oPrintDef.Frames(lItr).TopMargin, bSizeInch)
                    sptFrameLeftMarginRA.Value = ConvertFromInchesDec(oPrintDef.Frames(lItr).LeftMargin, bSizeInch)
                    sptFrameHeightRA.Value = ConvertFromInchesDec(oPrintDef.Frames(lItr).FrameHeight, bSizeInch)
                    sptFrameWidthRA.Value = ConvertFromInchesDec(oPrintDef.Frames(lItr).FrameWidth, bSizeInch)
                Case 2

                    oFldList = FieldList2 : oTextBox = FrameText2 : oBtnInsertFld = cmdInsertField2
                    sptFrameTopMarginOT.Value = ConvertFromInchesDec(oPrintDef.Frames(lItr).TopMargin, bSizeInch)
                    sptFrameLeftMarginOT.Value = ConvertFromInchesDec(oPrintDef.Frames(lItr).LeftMargin, bSizeInch)
                    sptFrameHeightOT.Value = ConvertFromInchesDec(oPrintDef.Frames(lItr).FrameHeight, bSizeInch)
                    sptFrameWidthOT.Value = ConvertFromInchesDec(oPrintDef.Frames(lItr).FrameWidth, bSizeInch)
            End Select

            ' Only the exact spellings <RetAddr> and <RETADDR> are removed, because String.Replace
            ' is case-sensitive; other casings stay in the text.
            oTextBox.Text = oPrintDef.Frames(lItr).Lines.Replace("<RetAddr>", "").Replace("<RETADDR>", "")

            'Get the field list
            oFldList.Items.Clear()
            ' FieldList is a run of tags such as "<NAME><CITY>". Each pass finds the next "><" and
            ' cuts just after its ">": IndexOf gives 5, so "<NAME>" is added and "<CITY>" remains,
            ' and it is added whole once no "><" is left. An empty FieldList adds no items.
            sTemp = oPrintDef.Frames(lItr).FieldList
            sToFind = "><"
            Do While sTemp.Length > 0
                lErr = sTemp.IndexOf(sToFind)
                If lErr >= 0 Then
                    sThis = sTemp.Substring(0, lErr + 1)
                    sTemp = sTemp.Substring(lErr + 1)
                Else
                    sThis = sTemp
                    sTemp = ""
                End If
                oFldList.Items.Add(sThis)
            Loop

            ' This runs after SetupForm's visibility settings, so the item count and read-only state
            ' decide the final visibility of the list and its button.
            If (oFldList.Items.Count > 0) AndAlso bEnabled Then
                oBtnInsertFld.Visible = True
                oFldList.Visible = True
            Else
                oBtnInsertFld.Visible = False
                oFldList.Visible = False
            End If


            ' Selects the font whose name exactly equals the stored one, case included. If none
            ' matches, the combo's selection is not changed, which on a fresh form means none, and
            ' MyFontFaceName then returns an empty string.
            Select Case lItr
                Case 0
                    With cboFont0
                        For lStart = 0 To (.Items.Count - 1)
                            If (.Items(lStart).ToString = mPrintDef.Frames(lItr).Font.FontName) Then
                                .SelectedItem = .Items(lStart)
                                Exit For
                            End If
                        Next
                    End With
                    ' If the stored point size is outside numFont0's range, the Value assignment
                    ' fails and Resume Next leaves the control's previous value.
                    numFont0.Value = CDec(oPrintDef.Frames(lItr).Font.FontPointSize)
                    chkFontBold0.Checked = oPrintDef.Frames(lItr).Font.FontBold
                    chkFontItalics0.Checked = oPrintDef.Frames(lItr).Font.FontItalic

                Case 1
                    With cboFont1
                        For lStart = 0 To (.Items.Count - 1)
                            If (.Items(lStart).ToString = mPrintDef.Frames(lItr).Font.FontName) Then
                                .SelectedItem = .Items(lStart)
                                Exit For
                            End If
                        Next
                    End With
                    numFont1.Value = CDec(oPrintDef.Frames(lItr).Font.FontPointSize)
                    chkFontBold1.Checked = oPrintDef.Frames(lItr).Font.FontBold
                    chkFontItalics1.Checked = oPrintDef.Frames(lItr).Font.FontItalic

                Case 2
                    With cboFont2
                        For lStart = 0 To (.Items.Count - 1)
                            If (.Items(lStart).ToString = mPrintDef.Frames(lItr).Font.FontName) Then
                                .SelectedItem = .Items(lStart)
                                Exit For
                            End If
                        Next
                    End With
                    numFont2.Value = CDec(oPrintDef.Frames(lItr).Font.FontPointSize)
                    chkFontBold2.Checked = oPrintDef.Frames(lItr).Font.FontBold
                    chkFontItalics2.Checked = oPrintDef.Frames(lItr).Font.FontItalic

            End Select

        Next lItr

        ' Runs last so the pitch spinners' Enabled state reflects the loaded counts.
        InitSpinners()

        oPrintDef = Nothing

        Exit Sub

    End Sub

    ''' <summary>
    ''' Reads a frame's active checkbox; any index other than 0, 1 or 2 gives False.
    ''' </summary>
    Private Function GetIsFrameActiveChecked(ByVal iIndex As Integer) As Boolean

        Dim bRetVal As Boolean

        On Error Resume Next

        bRetVal = False

        Select Case iIndex
            Case 0
                bRetVal = chkFrameActive0.Checked
            Case 1
                bRetVal = chkFrameActive1.Checked
            Case 2
                bRetVal = chkFrameActive2.Checked
        End Select

        Return bRetVal

    End Function

    ''' <summary>
    ''' An index outside 0 to 2 changes nothing.
    ''' </summary>
    Private Sub SetFrameActiveChecked(ByVal iIndex As Integer, ByVal b As Boolean)

        On Error Resume Next

        Select Case iIndex
            Case 0
                chkFrameActive0.Checked = b
            Case 1
                chkFrameActive1.Checked = b
            Case 2
                chkFrameActive2.Checked = b
        End Select

        Exit Sub

    End Sub

    ''' <summary>
    ''' Checks run in order: read-only, then category, then format name. The first failure shows its
    ''' message and stops the save with the form still open; a missing category or format also
    ''' switches to tab 0.
    ''' </summary>
    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click

        Dim bOk As Boolean

        On Error Resume Next

        bOk = True
        If mPrintDef.IsReadOnly Then
            bOk = False
            MAIN1.oaMsgBox(Me, "This print format definition is read only.", "")
        End If

        If bOk Then
            ' Entries made only of whitespace count as missing; MyFormToPrintDef trims whatever
            ' passes.
            If String.IsNullOrWhiteSpace(cboCategory.Text) Then
                bOk = False
                TabControl1.SelectedIndex = 0
                MAIN1.oaMsgBox(Me, "You must enter a Category.", "")
            End If
        End If

        If bOk Then
            If String.IsNullOrWhiteSpace(txtFormatName.Text) Then
                bOk = False
                TabControl1.SelectedIndex = 0
                MAIN1.oaMsgBox(Me, "You must enter a Format.", "")
            End If
        End If

        If bOk Then
            MyFormToPrintDef()
        End If

        ' Hide, not Close, keeps the instance alive so the caller can read IsSaved; when the form
        ' is shown with ShowDialog, hiding also ends the modal loop.
        If bOk Then
            _IsSaved = True
            Me.Hide()
        End If

        Exit Sub

    End Sub

End Class
End Namespace
