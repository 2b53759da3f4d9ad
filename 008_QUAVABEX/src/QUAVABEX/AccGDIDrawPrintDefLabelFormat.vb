Option Explicit On
Namespace QUAVABEX
''' <summary>
''' Draws a scaled outline of a whole label sheet, one box per label, with the chosen label filled
''' in a different colour.
''' </summary>
Public Class AccGDIDrawPrintDefLabelFormat

    Private mGDIPictureBox As AccGDIPictureBox
    ''' <summary>
    ''' Created on first use and kept for the life of this object.
    ''' </summary>
    Private ReadOnly Property GDIPictureBox() As AccGDIPictureBox
        Get
            If mGDIPictureBox Is Nothing Then
                mGDIPictureBox = New AccGDIPictureBox
            End If
            Return mGDIPictureBox
        End Get
    End Property


    ''' <summary>
    ''' The two maximums are written back when zero, so a caller that keeps them gets the same
    ''' maximum next time, even though the box is resized below. lLabelRow and lLabelCol are
    ''' zero-based; a pair outside the grid leaves every label in paper colour.
    ''' </summary>
    Public Sub PaintPictureBox(ByVal uPrintDef As PrintDefLabelFormat _
                               , ByRef picbox As System.Windows.Forms.PictureBox _
                               , ByRef lPictureBoxWidthMax As Integer _
                               , ByRef lPictureBoxHeightMax As Integer _
                               , Optional ByVal lLabelRow As Integer = 0 _
                               , Optional ByVal lLabelCol As Integer = 0 _
                                )
        'PaintPictureBox will draw the main part of the sheet
        'It is a separate sub because during label design, it can be called up on its own
        'because the ranged values have been changed  by the user

        On Error Resume Next
        'Dims
        Dim iLabelEdge As Integer, iNextLabelEdge As Integer, sLeft As Integer, [sTop] As Integer, sRight As Integer, sBottom As Integer
        Dim iSideMargin As Integer, iVertPitch As Integer, iHorizPitch As Integer, iLabelWidth As Integer
        Dim iLabelHeight As Integer, iTopMargin As Integer
        Dim ir As Integer, ic As Integer 'Row and Column
        Dim sPicScaleHeight As Integer, sPicScaleWidth As Integer
        Dim iLabelLeftEdge As Integer, iLabelRightEdge As Integer
        Dim pbColorPaperColor As System.Drawing.Color
        Dim pbColorLabelColor As System.Drawing.Color

        pbColorPaperColor = System.Drawing.Color.LightGoldenrodYellow
        pbColorLabelColor = System.Drawing.Color.Gray

        ' Both are replaced if either is zero.
        If lPictureBoxWidthMax = 0 OrElse lPictureBoxHeightMax = 0 Then ' set to largest unit
            lPictureBoxWidthMax = picbox.Width
            lPictureBoxHeightMax = picbox.Height
        End If
        GDIPictureBox.ClearGraphics(picbox)

        Dim lngPictureBoxHeight As Integer
        Dim lngPictureBoxWidth As Integer

        With uPrintDef
            ' Pages at least 17/22 (about 0.773) wide for their height fill the maximum width,
            ' narrower ones the maximum height. E.g. 8.5 by 11 in a 300 by 400 maximum gives 300
            ' by 388. The other side stays within its maximum only when the maximum area is shaped
            ' 17:22.
            If (.PageWidth / .PageHeight) >= 17 / 22 Then
                lngPictureBoxWidth = lPictureBoxWidthMax
                lngPictureBoxHeight = (lPictureBoxWidthMax * .PageHeight) / .PageWidth
            Else
                lngPictureBoxHeight = lPictureBoxHeightMax
                lngPictureBoxWidth = (lPictureBoxHeightMax * .PageWidth) / .PageHeight
            End If
            ' Resizing only on a change avoids a relayout on every repaint.
            If lngPictureBoxWidth <> picbox.Width OrElse lngPictureBoxHeight <> picbox.Height Then
                picbox.SetBounds(picbox.Left, picbox.Top, lngPictureBoxWidth, lngPictureBoxHeight)
            End If

            'sets values to be in 1/100 of inches
            sPicScaleHeight = CShort(.PageHeight * 100)
            ' Each value times 100 must fit a Short; an overflow is skipped by On Error Resume
            ' Next, leaving the variable unchanged. CShort rounds halves to even, so 0.125 gives
            ' 12.
            sPicScaleWidth = CShort(.PageWidth * 100)
            iSideMargin = CShort(.SideMargin * 100)
            iVertPitch = CShort(.VertPitch * 100)
            iHorizPitch = CShort(.HorizPitch * 100)
            iLabelWidth = CShort(.LabelWidth * 100)
            iLabelHeight = CShort(.LabelHeight * 100)
            iTopMargin = CShort(.TopMargin * 100) - 1 'the -1 is to take off a width of the line that is not drawn at the side

            ' iTopMargin is the running top of the current row, moved on after each row.
            For ir = 0 To .NumDown - 1

                'set the boundaries to start with (these will be changed below usually)
                sLeft = iSideMargin - 1 'this line is not usually printed
                [sTop] = iTopMargin
                sBottom = iTopMargin + iLabelHeight
                'sets the row label top and bottoms for drawing use
                iLabelEdge = GDIPictureBox.ScaleByHeight(picbox, [sTop], sPicScaleHeight)
                iNextLabelEdge = GDIPictureBox.ScaleByHeight(picbox, sBottom, sPicScaleHeight)

                For ic = 0 To .NumAcross - 1
                    ' Horizontal pitch runs left edge to left edge, so the right edge is the left
                    ' plus the label width.
                    sRight = sLeft + iLabelWidth
                    'sets the line edges for drawing use
                    iLabelLeftEdge = GDIPictureBox.ScaleByWidth(picbox, sLeft, sPicScaleWidth)
                    iLabelRightEdge = GDIPictureBox.ScaleByWidth(picbox, sRight, sPicScaleWidth)

                    'draw box (dark box rectangle at extremities of box itself))
                    GDIPictureBox.DrawRectNoFill(picbox, iLabelLeftEdge, iLabelEdge, iLabelRightEdge, iNextLabelEdge, System.Drawing.Color.Black)
                    'Draws the Filled Box
                    If ir = lLabelRow AndAlso ic = lLabelCol Then
                        ' Inset one pixel so the black outline drawn just before stays visible.
                        GDIPictureBox.DrawRectFilled(picbox, iLabelLeftEdge + 1, iLabelEdge + 1, iLabelRightEdge - 1, iNextLabelEdge - 1, pbColorLabelColor)
                    Else
                        GDIPictureBox.DrawRectFilled(picbox, iLabelLeftEdge + 1, iLabelEdge + 1, iLabelRightEdge - 1, iNextLabelEdge - 1, pbColorPaperColor)
                    End If
                    'setup for next doing (send to starting point on the screen where the next is to be done

                    sLeft = sLeft + iHorizPitch
                Next ic
                ' Pitch is top to top, not the gap. E.g. top margin 0.5 and pitch 1.0 start rows
                ' at 49, 149 and 249 hundredths.
                iTopMargin = [sTop] + iVertPitch
            Next ir
        End With
    End Sub

End Class
End Namespace
