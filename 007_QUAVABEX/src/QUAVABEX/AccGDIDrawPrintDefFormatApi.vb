Option Strict On
Option Explicit On

Namespace QUAVABEX
''' <summary>
''' Draws a preview of a label or form sheet into a PictureBox. Each form outline is dashed, and
''' each print area is a bordered, filled rectangle.
''' </summary>
Public Class AccGDIDrawPrintDefFormatApi

    'Attributes                                         (Class AccGDIDrawPrintDefFormatApi)
    'Note :                 This is the GDI version of clsDrawPrintDefFormatAPI.
    '                           This Version Dose not have a Timer to fix Missing PictureBox
    '-------------------------------------------------------------------------------------
    'Necessary API calls for frmCModelPreview.DrawPrintDef    
    '-------------------------------------------------------------------------------------

    Private mGDIPictureBox As AccGDIPictureBox

    ''' <summary>
    ''' Created on first use and reused for every later call on this instance.
    ''' </summary>
    Private ReadOnly Property GDIPictureBox() As AccGDIPictureBox
        Get

            If mGDIPictureBox Is Nothing Then
                mGDIPictureBox = New AccGDIPictureBox
            End If

            GDIPictureBox = mGDIPictureBox

        End Get
    End Property

    ''' <summary>
    ''' iPictureBoxWidthMax and iPictureBoxHeightMax are ByRef. When either is 0, both take the
    ''' PictureBox's current size and go back to the caller, so later calls keep that first size as
    ''' the limit instead of shrinking step by step. With On Error Resume Next, a failing statement
    ''' is skipped and drawing continues.
    ''' </summary>
    Public Sub PaintPictureBox(ByVal uPrintDef As PrintDefFormatBaseEx, ByRef picbox As System.Windows.Forms.PictureBox, ByRef iPictureBoxWidthMax As Integer, ByRef iPictureBoxHeightMax As Integer)

        On Error Resume Next

        'pcs 26735 Cannot enter data in Statement group boxes
        'pcs 26756 Add PrintDefaultFormatEx

        'Description:       This function takes a PrintDefFormatBase and draws 
        '                   it on the screen.  It adjusts the height of the 
        '                   picturebox to match the form shape.  For portrait
        '                   forms, the height of the PictureBox should match
        '                   the height of the Form.  For landscape forms, the
        '                   width of the picture box should be the same as the
        '                   form's width.

        '                   This is used to preview the select print form.

        Dim lGrayColor As Color
        Dim left1 As Integer
        Dim right1 As Integer
        Dim top1 As Integer
        Dim bottom1 As Integer
        Dim row As Integer
        Dim col As Integer
        Dim iPrintCol As Integer
        Dim LftMargin100 As Integer
        Dim HorizPitch100 As Integer
        Dim VertPitch100 As Integer
        Dim PageWidth100 As Integer
        Dim PageHeight100 As Integer
        Dim FormWidth100 As Integer
        Dim FormHeight100 As Integer
        Dim PrintWidth100 As Integer
        Dim PrintHeight100 As Integer
        Dim PrintTopMargin100 As Integer
        Dim PrintLeftMargin100 As Integer
        Dim ColSpace100 As Integer
        Dim top40 As Integer
        Dim bottom40 As Integer
        Dim left40 As Integer
        Dim right40 As Integer
        Dim PictureBoxWidth As Integer
        Dim PictureBoxHeight As Integer
        Dim lLeft40 As Integer
        Dim lRight40 As Integer
        Dim lTop40 As Integer
        Dim lBottom40 As Integer
        ' 8.5/11 is about 0.773. Pages at least this wide for their height are fitted to the
        ' maximum width, others to the maximum height.
        Const PAGE_WIDTH_HEIGHT_RATIO = 8.5 / 11
        ' Page measurements are multiplied by 100, so all drawing works in hundredths of a page
        ' unit.
        Const PRINTOUT_TO_SCREEN = 100

        'If Size not set yet then,
        If iPictureBoxWidthMax = 0 OrElse iPictureBoxHeightMax = 0 Then
            iPictureBoxWidthMax = picbox.Width
            iPictureBoxHeightMax = picbox.Height
        End If

        lGrayColor = Color.LightGoldenrodYellow

        GDIPictureBox.ClearGraphics(picbox)

        With uPrintDef
            ' Example: an 11 by 8.5 page has ratio 1.29. With a width limit of 400, the height is
            ' CInt(400 * 8.5 / 11) = 309.
            If .PageWidth / .PageHeight >= PAGE_WIDTH_HEIGHT_RATIO Then
                'Landscape, Scale Based on Width
                PictureBoxWidth = iPictureBoxWidthMax
                PictureBoxHeight = CInt(iPictureBoxWidthMax * .PageHeight / .PageWidth)
            Else
                'Portrait, Scale Based on height
                PictureBoxHeight = iPictureBoxHeightMax
                PictureBoxWidth = CInt(iPictureBoxHeightMax * .PageWidth / .PageHeight)
            End If

            'if not the same then
            If (PictureBoxWidth <> picbox.Width OrElse PictureBoxHeight <> picbox.Height) Then
                'Adjust the picturebox.
                picbox.SetBounds(picbox.Left, picbox.Top, PictureBoxWidth, PictureBoxHeight)
            End If

            '*** AAATTENTION: This Section make sure that the smallest units is 100.
            'Store the current Scale Mode first. Works in Unit of 100. Not 567 Twips
            'These Twips value here does not exist any place in the screen. They are use internally
            '   to draw on the screen with a 100nth inch accuracy.
            PageWidth100 = CShort(.PageWidth * PRINTOUT_TO_SCREEN)     '1100     '8.5x1/100 inch
            PageHeight100 = CShort(.PageHeight * PRINTOUT_TO_SCREEN)   '1400     '11.0x1/100 inch
            LftMargin100 = CShort(.SideMargin * PRINTOUT_TO_SCREEN)    '10
            VertPitch100 = CShort(.VertPitch * PRINTOUT_TO_SCREEN)     '280
            HorizPitch100 = CShort(.HorizPitch * PRINTOUT_TO_SCREEN)   '170
            FormWidth100 = CShort(.FormWidth * PRINTOUT_TO_SCREEN)     '830
            FormHeight100 = CShort(.FormHeight * PRINTOUT_TO_SCREEN)   '862

            ' This writes back into uPrintDef. It also keeps the column width division below from
            ' dividing by zero.
            If .ColNum < 1 Then
                .ColNum = 1
            End If

            'Set the Printer Margin and adjust the printer margin.
            PrintTopMargin100 = CShort(.PrintTopMargin * PRINTOUT_TO_SCREEN)   '10
            PrintLeftMargin100 = CShort(.PrintLeftMargin * PRINTOUT_TO_SCREEN)  '4
            If .ColNum > 1 Then
                'Set the Printer width for Multi-Column Label. Each Columns do not include Column space
                PrintWidth100 = CShort((((.PrintWidth + .ColSpace) / .ColNum - .ColSpace) * PRINTOUT_TO_SCREEN))
            Else
                'Set the Printer width
                PrintWidth100 = CShort(.PrintWidth * PRINTOUT_TO_SCREEN)      '731
            End If

            PrintHeight100 = CShort(.PrintHeight * PRINTOUT_TO_SCREEN) '1204
            ColSpace100 = CShort(.ColSpace * PRINTOUT_TO_SCREEN)       '170

            top40 = CShort(.TopMargin * PRINTOUT_TO_SCREEN) - 1       'pcs 42105 subtract 1
            ' Forms are laid out NumDown by NumAcross. Pitch is the distance between the starts of
            ' neighbouring forms, not the gap between them.
            For row = 0 To .NumDown - 1
                left40 = LftMargin100 - 1      'pcs 42105 subtract 1   '10
                bottom40 = top40 + FormHeight100     '902
                For col = 0 To .NumAcross - 1
                    right40 = left40 + FormWidth100   '840
                    ' draw perimeter rectangle
                    lLeft40 = GDIPictureBox.ScaleByWidth(picbox, left40, PageWidth100)
                    lRight40 = GDIPictureBox.ScaleByWidth(picbox, right40, PageWidth100)
                    lTop40 = GDIPictureBox.ScaleByHeight(picbox, top40, PageHeight100)
                    lBottom40 = GDIPictureBox.ScaleByHeight(picbox, bottom40, PageHeight100)

                    'If left edge then,
                    If left40 > 0 Then
                        'lines do not overlap (LfTop, TopRight), (LfBottom, TopRight).
                        '   which is also the top and bottom.
                        GDIPictureBox.DrawDashLine(picbox, lLeft40, lTop40, lLeft40, lBottom40, Color.Black)
                    End If

                    'if top edge then,
                    If top40 > 0 Then
                        'lines do not overlap (LfTop, TopRight), (LfBottom, TopRight).
                        '   which is also the right and left edge.
                        GDIPictureBox.DrawDashLine(picbox, lLeft40, lTop40, lRight40, lTop40, Color.Black)
                    End If

                    'if right edge then,
                    If right40 < PageWidth100 Then
                        GDIPictureBox.DrawDashLine(picbox, lRight40, lTop40, lRight40, lBottom40, Color.Black)
                    End If

                    'If bottom edge then,
                    If bottom40 < PageHeight100 Then
                        GDIPictureBox.DrawDashLine(picbox, lLeft40, lBottom40, lRight40, lBottom40, Color.Black)
                    End If

                    ' draw print rectangle
                    'Set the print top 
                    top1 = top40 + PrintTopMargin100     '32

                    'set the print bottom 
                    bottom1 = top1 + PrintHeight100   'SC 6800 1236
                    'Set the print left
                    left1 = left40 + PrintLeftMargin100  '14
                    right1 = left1 + PrintWidth100
                    ' All print columns of a form share the same top and bottom, so these are
                    ' scaled once per form.
                    lTop40 = GDIPictureBox.ScaleByHeight(picbox, top1, PageHeight100)
                    lBottom40 = GDIPictureBox.ScaleByHeight(picbox, bottom1, PageHeight100)
                    For iPrintCol = 1 To .ColNum
                        lLeft40 = GDIPictureBox.ScaleByWidth(picbox, left1, PageWidth100)
                        lRight40 = GDIPictureBox.ScaleByWidth(picbox, right1, PageWidth100)
                        'Draw the print rectangle border
                        GDIPictureBox.DrawRectNoFill(picbox, lLeft40, lTop40, lRight40, lBottom40, Color.Black)
                        'Print rectangle will appear as a filled region
                        GDIPictureBox.DrawRectFilled(picbox, lLeft40 + 1, lTop40 + 1, lRight40 - 1, lBottom40 - 1, lGrayColor)

                        'Move to the next column
                        left1 = left1 + PrintWidth100 + ColSpace100  '484

                        right1 = left1 + PrintWidth100  '1217
                    Next iPrintCol
                    ' left1 is recomputed from left40 for every form, so the column steps do not
                    ' carry over to the next form.
                    left40 = left40 + HorizPitch100  '55
                Next col
                top40 = top40 + VertPitch100              '317
            Next row
        End With

    End Sub

End Class
End Namespace
