Namespace QUAVABEX
''' <summary>
''' Edits a calendar print layout: its category and name, page and form sizes (inches), forms
''' across and down, orientation and fonts. The layout is changed only on OK, which sets IsSaved;
''' the caller stores it.
''' </summary>
Public Class frmPrintDefCal20

    ''' <summary>
    ''' False from SetupForm until OK passes its checks and writes every value back; Cancel or
    ''' closing the window leaves it False.
    ''' </summary>
    Public Property IsSaved As Boolean

    ''' <summary>
    ''' The layout given to SetupForm; OK edits this same object in place, and nothing is written to
    ''' it before OK.
    ''' </summary>
    Private mPrintDef As PrintDefCalFormat
    Private ReadOnly mSizes As New Dictionary(Of String, NumericUpDown)
    ''' <summary>
    ''' One entry per font row, in the order of mPrintDef.Fonts, so index i in each of these lists
    ''' is font i.
    ''' </summary>
    Private ReadOnly mFontNames As New List(Of ComboBox)
    Private ReadOnly mFontSizes As New List(Of NumericUpDown)
    Private ReadOnly mFontBold As New List(Of CheckBox)
    Private ReadOnly mFontItalic As New List(Of CheckBox)
    ''' <summary>
    ''' Y position of the next font row; each row adds 30, and OK, Cancel and the form height follow
    ''' the last row.
    ''' </summary>
    Private miTop As Integer

    ''' <summary>
    ''' The layout sizes edited here, by property name; the box of each is "num" and the name.
    ''' </summary>
    Private ReadOnly msSizeNames() As String = {"PageWidth", "PageHeight", "TopMargin", "SideMargin", "FormWidth", "FormHeight",
        "HorizPitch", "VertPitch", "NumAcross", "NumDown"}

    Public Sub New()
        InitializeComponent()
        For Each sName As String In msSizeNames
            ' Each size needs a box named num plus its property name directly on the form, since
            ' Controls looks names up only among its direct children.
            mSizes(sName) = DirectCast(Controls("num" & sName), NumericUpDown)
        Next
        ' The layout's fonts get a row each below the sizes, where OK and Cancel stand.
        miTop = cmdOK.Top - 8
    End Sub

    Public Function SetupForm(ByVal uPrintDef As PrintDefCalFormat, ByVal lCategories As List(Of String)) As Integer
        mPrintDef = uPrintDef
        IsSaved = False
        cboCategory.Items.Clear()
        If lCategories IsNot Nothing Then cboCategory.Items.AddRange(lCategories.ToArray())
        cboCategory.Text = uPrintDef.CategoryName
        txtFormatName.Text = uPrintDef.FormatName
        ' Orientation list: 0 default, 1 portrait, 2 landscape; landscape is tested first, so it
        ' wins when both flags are set.
        cboOrient.SelectedIndex = If(uPrintDef.IsOrient_Landscape, 2, If(uPrintDef.IsOrient_Portrait, 1, 0))
        For i As Integer = 0 To msSizeNames.GetUpperBound(0)
            Dim num As NumericUpDown = mSizes(msSizeNames(i))
            ' The property is read by name, late-bound, then clamped, because a NumericUpDown
            ' throws when Value is set outside Minimum to Maximum.
            num.Value = Math.Max(num.Minimum, Math.Min(num.Maximum, CDec(CallByName(uPrintDef, msSizeNames(i), CallType.Get))))
        Next
        Dim families() As String = FontFamily.Families.Select(Function(f) f.Name).ToArray()
        For i As Integer = 0 To uPrintDef.FontCount - 1
            ' Text is set from the layout, so a font name that is not installed still shows and
            ' can be kept.
            Dim cboName As New ComboBox With {.Text = uPrintDef.Fonts(i).FontName}
            cboName.Items.AddRange(families)
            Dim numSize As New NumericUpDown With {.Minimum = 4, .Maximum = 72, .DecimalPlaces = 1}
            ' The point size is clamped the same way: 96 shows as 72, 2 as 4.
            numSize.Value = CDec(Math.Max(4, Math.Min(72, uPrintDef.Fonts(i).FontPointSize)))
            Dim chkBold As New CheckBox With {.Text = "Bold", .Checked = uPrintDef.Fonts(i).FontBold}
            Dim chkItalic As New CheckBox With {.Text = "Italic", .Checked = uPrintDef.Fonts(i).FontItalic}
            Dim lbl As New Label With {.Text = $"Font {i + 1}"}
            lbl.SetBounds(12, miTop + 3, 110, 22)
            cboName.SetBounds(126, miTop, 170, 24)
            numSize.SetBounds(302, miTop, 60, 24)
            chkBold.SetBounds(368, miTop, 60, 24)
            chkItalic.SetBounds(430, miTop, 60, 24)
            Controls.AddRange(New Control() {lbl, cboName, numSize, chkBold, chkItalic})
            mFontNames.Add(cboName) : mFontSizes.Add(numSize) : mFontBold.Add(chkBold) : mFontItalic.Add(chkItalic)
            miTop += 30
        Next
        ' With miTop starting at T and two fonts, rows sit at T and T+30, miTop ends at T+60, the
        ' buttons at T+68 and the client height at T+110.
        cmdOK.SetBounds(316, miTop + 8, 84, 30)
        cmdCancel.SetBounds(406, miTop + 8, 84, 30)
        ClientSize = New Size(502, miTop + 50)
        Return 0
    End Function

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        ' A blank category or name keeps the dialog open with nothing written.
        If cboCategory.Text.Trim.Length = 0 OrElse txtFormatName.Text.Trim.Length = 0 Then
            oaMsgBox(Me, "Please enter a category and a name for this format.")
            Exit Sub
        End If
        mPrintDef.CategoryName = cboCategory.Text.Trim
        mPrintDef.FormatName = txtFormatName.Text.Trim
        ' Inverse of the index mapping in SetupForm.
        Select Case cboOrient.SelectedIndex
            Case 1 : mPrintDef.SetOrient_Portrait()
            Case 2 : mPrintDef.SetOrient_Landscape()
            Case Else : mPrintDef.SetOrient_Default()
        End Select
        For i As Integer = 0 To msSizeNames.GetUpperBound(0)
            Dim num As NumericUpDown = mSizes(msSizeNames(i))
            ' DecimalPlaces picks the type written: 0 gives an Integer via CInt, otherwise a
            ' Single.
            If num.DecimalPlaces = 0 Then
                CallByName(mPrintDef, msSizeNames(i), CallType.Let, CInt(num.Value))
            Else
                CallByName(mPrintDef, msSizeNames(i), CallType.Let, CSng(num.Value))
            End If
        Next
        For i As Integer = 0 To mFontNames.Count - 1
            With mPrintDef.Fonts(i)
                ' A blank font box keeps the layout's font name; size, bold and italic are written
                ' regardless.
                If mFontNames(i).Text.Trim.Length > 0 Then .FontName = mFontNames(i).Text.Trim
                .FontPointSize = CSng(mFontSizes(i).Value)
                .FontBold = mFontBold(i).Checked
                .FontItalic = mFontItalic(i).Checked
            End With
        Next
        IsSaved = True
        DialogResult = DialogResult.OK
        Close()
    End Sub
End Class
End Namespace
