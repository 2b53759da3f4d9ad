Namespace QUAVABEX
Public Class frmPrintDefPB20Net

    'PURPOSE: Contains the form input for a phone book print format definition
    Private mPrintDef As PrintDefPBFormat
    ''' <summary>
    ''' The preview is drawn from a copy, so the definition itself changes only on Save.
    ''' </summary>
    Private mPreviewDef As PrintDefPBFormat
    Private miPreviewWidthMax As Integer
    Private miPreviewHeightMax As Integer
    Private mbLoading As Boolean

    Private _IsSaved As Boolean
    ''' <summary>
    ''' This is True only after Save passes validation and the controls have been written back.
    ''' SetupForm and Cancel reset it to False. The caller stores the definition.
    ''' </summary>
    Public ReadOnly Property IsSaved() As Boolean
        Get
            IsSaved = _IsSaved
        End Get
    End Property

    ''' <summary>
    ''' Sizes are shown in the definition's own units, converted from the inches it stores.
    ''' </summary>
    Private ReadOnly Property SizeSpinners() As NumericUpDown()
        Get
            Return New NumericUpDown() {sptPageWidth, sptPageHeight, sptTopMargin, sptSideMargin, sptVertPitch, sptHorizPitch,
                sptFormWidth, sptFormHeight, sptPrintLeftMargin, sptPrintTopMargin, sptPrintWidth, sptPrintHeight,
                sptHeaderTopMargin, sptFooterTopMargin, sptColSpace, sptTabStop}
        End Get
    End Property

    ''' <summary>
    ''' This must be called before the form is shown. It loads uPrintDef into the controls and locks
    ''' them when the definition is read-only.
    ''' </summary>
    Public Function SetupForm(ByVal uPrintDef As PrintDefPBFormat, ByVal sCategories As List(Of String)) As Integer

        Dim bMetric As Boolean
        Dim bEnabled As Boolean

        ' Any failing statement is skipped, so this function always returns 0.
        On Error Resume Next

        _IsSaved = False
        mbLoading = True
        Me.Icon = My.Resources.ico101
        mPrintDef = uPrintDef
        mPreviewDef = New PrintDefPBFormat
        mPrintDef.Copy(mPreviewDef)

        bMetric = mPrintDef.IsSizeUnits_Millimeters
        ' The spinner limits are rescaled before values are assigned, since NumericUpDown throws
        ' when Value is outside Minimum..Maximum.
        If bMetric Then
            For Each spt As NumericUpDown In SizeSpinners
                spt.Increment = 1
                spt.Maximum = ConvertFromInchesDec(CSng(spt.Maximum), True)
            Next
            lblUnits.Text = "All sizes are in millimeters."
        Else
            lblUnits.Text = "All sizes are in inches."
        End If

        bEnabled = Not (mPrintDef.IsReadOnly)
        If bEnabled AndAlso sCategories IsNot Nothing Then
            For Each oNextCategory As String In sCategories
                If Not String.IsNullOrWhiteSpace(oNextCategory) Then
                    cboCategory.Items.Add(oNextCategory)
                End If
            Next oNextCategory
        End If
        ' cboCategory and txtCategory share the same position on the form, so only one is visible.
        cboCategory.Visible = bEnabled
        txtCategory.Visible = Not bEnabled
        If bEnabled Then
            DescLab.Text = "Note: The Format specified above MUST be unique."
        Else
            DescLab.Text = "This definition cannot be edited.  However, you can use the Create New button on the Wizard screen to create a new format based on this format.  Formats you create using the Create New button can be edited."
        End If

        txtFormatName.ReadOnly = Not (bEnabled)
        For Each spt As NumericUpDown In SizeSpinners
            spt.Enabled = bEnabled
        Next
        sptNumAcross.Enabled = bEnabled
        sptNumDown.Enabled = bEnabled
        sptColNum.Enabled = bEnabled
        fraOrient.Enabled = bEnabled
        cboFont0.Enabled = bEnabled
        cboFont1.Enabled = bEnabled
        numFont0.Enabled = bEnabled
        numFont1.Enabled = bEnabled
        chkFontBold0.Enabled = bEnabled
        chkFontBold1.Enabled = bEnabled
        chkFontItalics0.Enabled = bEnabled
        chkFontItalics1.Enabled = bEnabled
        ' Without Save, Cancel is the only way to close a read-only definition.
        cmdOK.Visible = bEnabled

        ' The font lists must be filled before MyPrintDefToForm selects the stored names.
        Dim typInstalledFonts As New Drawing.Text.InstalledFontCollection
        For Each oFamily As System.Drawing.FontFamily In typInstalledFonts.Families
            cboFont0.Items.Add(oFamily.Name)
            cboFont1.Items.Add(oFamily.Name)
        Next
        typInstalledFonts.Dispose()

        MyPrintDefToForm()
        mbLoading = False
        InitSpinners()
        MyDrawPreview()

        SetupForm = 0
        Exit Function

    End Function

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        On Error Resume Next
        _IsSaved = False
        ' Closing a modal form leaves it undisposed, so the caller can still read IsSaved.
        Me.Close()
    End Sub

    ''' <summary>
    ''' The pitch spinners matter only with two or more forms across or down.
    ''' </summary>
    Private Sub InitSpinners()
        On Error Resume Next
        If mPrintDef Is Nothing OrElse mPrintDef.IsReadOnly Then Exit Sub
        sptHorizPitch.Enabled = (sptNumAcross.Value >= 2)
        sptVertPitch.Enabled = (sptNumDown.Value >= 2)
        sptColSpace.Enabled = (sptColNum.Value >= 2)
    End Sub

    Private Sub spt_ValueChanged(sender As Object, e As EventArgs) Handles sptNumAcross.ValueChanged, sptNumDown.ValueChanged, sptColNum.ValueChanged,
        sptPageWidth.ValueChanged, sptPageHeight.ValueChanged, sptTopMargin.ValueChanged, sptSideMargin.ValueChanged,
        sptVertPitch.ValueChanged, sptHorizPitch.ValueChanged, sptFormWidth.ValueChanged, sptFormHeight.ValueChanged,
        sptPrintLeftMargin.ValueChanged, sptPrintTopMargin.ValueChanged, sptPrintWidth.ValueChanged, sptPrintHeight.ValueChanged,
        sptColSpace.ValueChanged, optOrient0.CheckedChanged, optOrient1.CheckedChanged, optOrient2.CheckedChanged
        On Error Resume Next
        ' The handlers are wired while InitializeComponent runs, before SetupForm stores mPrintDef.
        If mPrintDef Is Nothing OrElse mbLoading Then Exit Sub
        InitSpinners()
        MyDrawPreview()
    End Sub

    Private Sub picPreview_Paint(sender As Object, e As PaintEventArgs) Handles picPreview.Paint
        On Error Resume Next
        If mPrintDef Is Nothing OrElse mbLoading Then Exit Sub
        ' Drawn after the paint is done, since the preview draws on the control itself and a
        ' buffered paint would cover it.
        BeginInvoke(New MethodInvoker(AddressOf MyDrawPreview))
    End Sub

    Private Sub MyDrawPreview()
        On Error Resume Next
        MyFormToPrintDef(mPreviewDef)
        Dim oPainter As New AccGDIDrawPrintDefFormatApi()
        oPainter.PaintPictureBox(mPreviewDef, picPreview, miPreviewWidthMax, miPreviewHeightMax)
    End Sub

    ''' <summary>
    ''' Writes the controls into oPrintDef, converting the shown sizes back to inches.
    ''' </summary>
    Private Sub MyFormToPrintDef(ByVal oPrintDef As PrintDefPBFormat)

        Dim bMetric As Boolean

        On Error Resume Next

        If oPrintDef.IsReadOnly Then Exit Sub

        oPrintDef.CategoryName = cboCategory.Text.Trim
        oPrintDef.FormatName = txtFormatName.Text.Trim

        bMetric = mPrintDef.IsSizeUnits_Millimeters

        oPrintDef.PageWidth = ConvertToInches(CSng(sptPageWidth.Value), bMetric)
        oPrintDef.PageHeight = ConvertToInches(CSng(sptPageHeight.Value), bMetric)
        oPrintDef.NumAcross = CInt(sptNumAcross.Value)
        oPrintDef.NumDown = CInt(sptNumDown.Value)
        oPrintDef.TopMargin = ConvertToInches(CSng(sptTopMargin.Value), bMetric)
        oPrintDef.SideMargin = ConvertToInches(CSng(sptSideMargin.Value), bMetric)
        oPrintDef.VertPitch = ConvertToInches(CSng(sptVertPitch.Value), bMetric)
        oPrintDef.HorizPitch = ConvertToInches(CSng(sptHorizPitch.Value), bMetric)
        oPrintDef.FormWidth = ConvertToInches(CSng(sptFormWidth.Value), bMetric)
        oPrintDef.FormHeight = ConvertToInches(CSng(sptFormHeight.Value), bMetric)

        If optOrient1.Checked Then
            oPrintDef.SetOrient_Portrait()
        ElseIf optOrient2.Checked Then
            oPrintDef.SetOrient_Landscape()
        Else
            oPrintDef.SetOrient_Default()
        End If

        oPrintDef.PrintLeftMargin = ConvertToInches(CSng(sptPrintLeftMargin.Value), bMetric)
        oPrintDef.PrintTopMargin = ConvertToInches(CSng(sptPrintTopMargin.Value), bMetric)
        oPrintDef.PrintWidth = ConvertToInches(CSng(sptPrintWidth.Value), bMetric)
        oPrintDef.PrintHeight = ConvertToInches(CSng(sptPrintHeight.Value), bMetric)
        oPrintDef.HeaderTopMargin = ConvertToInches(CSng(sptHeaderTopMargin.Value), bMetric)
        oPrintDef.FooterTopMargin = ConvertToInches(CSng(sptFooterTopMargin.Value), bMetric)
        oPrintDef.ColNum = CInt(sptColNum.Value)
        oPrintDef.ColSpace = ConvertToInches(CSng(sptColSpace.Value), bMetric)
        oPrintDef.TabStop = ConvertToInches(CSng(sptTabStop.Value), bMetric)

        ' Font 0 is the name font and font 1 the contact font.
        MyFontFromForm(oPrintDef.Fonts(0), cboFont0, numFont0, chkFontBold0, chkFontItalics0)
        MyFontFromForm(oPrintDef.Fonts(1), cboFont1, numFont1, chkFontBold1, chkFontItalics1)

    End Sub

    Private Sub MyFontFromForm(ByVal oFont As PrintDefFormatFont, ByVal cbo As ComboBox, ByVal num As NumericUpDown, ByVal chkBold As CheckBox, ByVal chkItalic As CheckBox)
        On Error Resume Next
        If cbo.SelectedItem IsNot Nothing Then oFont.FontName = cbo.SelectedItem.ToString
        oFont.FontPointSize = CSng(num.Value)
        oFont.FontBold = chkBold.Checked
        oFont.FontItalic = chkItalic.Checked
    End Sub

    Private Sub MyFontToForm(ByVal oFont As PrintDefFormatFont, ByVal cbo As ComboBox, ByVal num As NumericUpDown, ByVal chkBold As CheckBox, ByVal chkItalic As CheckBox)
        On Error Resume Next
        ' A stored name that is not installed here is still listed, so it shows and is kept.
        Dim iIndex As Integer = cbo.FindStringExact(oFont.FontName)
        If iIndex < 0 AndAlso Not String.IsNullOrWhiteSpace(oFont.FontName) Then iIndex = cbo.Items.Add(oFont.FontName)
        If iIndex >= 0 Then cbo.SelectedIndex = iIndex
        num.Value = CDec(Math.Max(CSng(num.Minimum), Math.Min(CSng(num.Maximum), oFont.FontPointSize)))
        chkBold.Checked = oFont.FontBold
        chkItalic.Checked = oFont.FontItalic
    End Sub

    ''' <summary>
    ''' This loads mPrintDef into the controls, converting stored sizes into the spinner units.
    ''' A converted value outside a spinner's range is skipped, and the previous value stays.
    ''' </summary>
    Private Sub MyPrintDefToForm()

        Dim bMetric As Boolean

        On Error Resume Next

        bMetric = mPrintDef.IsSizeUnits_Millimeters

        If mPrintDef.IsReadOnly Then
            txtCategory.Text = mPrintDef.CategoryName
        Else
            cboCategory.Text = mPrintDef.CategoryName
        End If
        txtFormatName.Text = mPrintDef.FormatName

        sptPageWidth.Value = ConvertFromInchesDec(mPrintDef.PageWidth, bMetric)
        sptPageHeight.Value = ConvertFromInchesDec(mPrintDef.PageHeight, bMetric)
        sptNumAcross.Value = mPrintDef.NumAcross
        sptNumDown.Value = mPrintDef.NumDown
        sptTopMargin.Value = ConvertFromInchesDec(mPrintDef.TopMargin, bMetric)
        sptSideMargin.Value = ConvertFromInchesDec(mPrintDef.SideMargin, bMetric)
        sptVertPitch.Value = ConvertFromInchesDec(mPrintDef.VertPitch, bMetric)
        sptHorizPitch.Value = ConvertFromInchesDec(mPrintDef.HorizPitch, bMetric)
        sptFormWidth.Value = ConvertFromInchesDec(mPrintDef.FormWidth, bMetric)
        sptFormHeight.Value = ConvertFromInchesDec(mPrintDef.FormHeight, bMetric)

        If mPrintDef.IsOrient_Portrait Then
            optOrient1.Checked = True
        ElseIf mPrintDef.IsOrient_Landscape Then
            optOrient2.Checked = True
        Else
            optOrient0.Checked = True
        End If

        sptPrintLeftMargin.Value = ConvertFromInchesDec(mPrintDef.PrintLeftMargin, bMetric)
        sptPrintTopMargin.Value = ConvertFromInchesDec(mPrintDef.PrintTopMargin, bMetric)
        sptPrintWidth.Value = ConvertFromInchesDec(mPrintDef.PrintWidth, bMetric)
        sptPrintHeight.Value = ConvertFromInchesDec(mPrintDef.PrintHeight, bMetric)
        sptHeaderTopMargin.Value = ConvertFromInchesDec(mPrintDef.HeaderTopMargin, bMetric)
        sptFooterTopMargin.Value = ConvertFromInchesDec(mPrintDef.FooterTopMargin, bMetric)
        sptColNum.Value = mPrintDef.ColNum
        sptColSpace.Value = ConvertFromInchesDec(mPrintDef.ColSpace, bMetric)
        sptTabStop.Value = ConvertFromInchesDec(mPrintDef.TabStop, bMetric)

        MyFontToForm(mPrintDef.Fonts(0), cboFont0, numFont0, chkFontBold0, chkFontItalics0)
        MyFontToForm(mPrintDef.Fonts(1), cboFont1, numFont1, chkFontBold1, chkFontItalics1)

    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click

        Dim bOk As Boolean

        On Error Resume Next

        bOk = True
        ' Checks run in order: read-only, then category, then format. The first failure shows its
        ' message, moves to the Description tab, and stops the save.
        If mPrintDef.IsReadOnly Then
            bOk = False
            MAIN1.oaMsgBox(Me, "This print format definition is read only.", "")
        End If

        If bOk Then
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
            MyFormToPrintDef(mPrintDef)
            _IsSaved = True
            Me.Close()
        End If

    End Sub

End Class
End Namespace
