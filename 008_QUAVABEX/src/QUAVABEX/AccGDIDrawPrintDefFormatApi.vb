' Draws a scaled preview of a page laid out as a grid of forms into a PictureBox. The box is first
' resized to the page's aspect ratio, and every measurement is converted to whole hundredths. Each
' form in the NumDown by NumAcross grid then gets dashed edges, and its ColNum print columns are
' drawn as outlined, filled rectangles. All drawing goes through one shared AccGDIPictureBox
' helper, which clears the box first; its ScaleByWidth and ScaleByHeight calls take each
' hundredths value together with the page size in hundredths.
Namespace QUAVABEX
Public Class AccGDIDrawPrintDefFormatApi

    Public Sub New()
    End Sub
    Private mGDIPictureBox As AccGDIPictureBox
    ''' <summary>
    ''' Created on first access and reused by every later call, so all drawing shares one helper
    ''' instance.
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
    ''' When either maximum is zero, both are seeded from the box's current size and written back
    ''' through ByRef. A caller that keeps these variables therefore sizes later previews against
    ''' the first bounds, not the box's resized ones.
    ''' </summary>
    Public Sub PaintPictureBox(ByVal uPrintDef As PrintDefFormatBaseEx, ByRef picbox As PictureBox, ByRef iPictureBoxWidthMax As Integer, ByRef iPictureBoxHeightMax As Integer)
        ' Any failing statement is skipped and drawing continues, so a bad value leaves a partial
        ' preview instead of raising.
        On Error Resume Next

        Dim iFormLeft As Integer
        Dim iFormRight As Integer
        Dim iFormTop As Integer
        Dim iFormBottom As Integer
        Dim iX1 As Integer
        Dim iX2 As Integer
        Dim iY1 As Integer
        Dim iY2 As Integer
        Dim iAreaLeft As Integer
        Dim iAreaRight As Integer
        Dim iAreaTop As Integer
        Dim iAreaBottom As Integer
        Dim iSideMargin As Integer
        Dim iVertPitch As Integer
        Dim iHorizPitch As Integer
        Dim iFormWidth As Integer
        Dim iFormHeight As Integer
        Dim iColWidth As Integer
        Dim iPrintHeight As Integer
        Dim iPrintLeft As Integer
        Dim iPrintTop As Integer
        Dim iColSpace As Integer
        Dim iPicWidth As Integer
        Dim iPicHeight As Integer
        Dim oColor As Color
        oColor = Color.LightGoldenrodYellow

        If iPictureBoxWidthMax = 0 OrElse iPictureBoxHeightMax = 0 Then
            iPictureBoxWidthMax = picbox.Width
            iPictureBoxHeightMax = picbox.Height
        End If

        GDIPictureBox.ClearGraphics(picbox)

        With uPrintDef
            ' A page at least as wide, relative to its height, as 8.5 by 11 is fitted to the
            ' maximum width, otherwise to the maximum height. For example, an 8.5 by 11 page with
            ' maximums of 300 by 500 gives a width of 300 and a height of 300*11/8.5, about 388.
            If .PageWidth / .PageHeight >= (8.5 / 11) Then
                iPicWidth = iPictureBoxWidthMax
                iPicHeight = iPictureBoxWidthMax * .PageHeight / .PageWidth
            Else
                iPicHeight = iPictureBoxHeightMax
                iPicWidth = iPictureBoxHeightMax * .PageWidth / .PageHeight
            End If
            If iPicWidth <> picbox.Width OrElse iPicHeight <> picbox.Height Then
                picbox.SetBounds(picbox.Left, picbox.Top, iPicWidth, iPicHeight)
            End If

            ' CShort makes every measurement whole hundredths, so each must stay within Short
            ' range, which is 327.67 units.
            Dim iPageW As Integer = CShort(.PageWidth * 100)
            Dim iPageH As Integer = CShort(.PageHeight * 100)
            iSideMargin = CShort(.SideMargin * 100)
            iVertPitch = CShort(.VertPitch * 100)
            iHorizPitch = CShort(.HorizPitch * 100)
            iFormWidth = CShort(.FormWidth * 100)
            iFormHeight = CShort(.FormHeight * 100)
            ' This writes back into uPrintDef, so the caller's definition keeps the corrected
            ' column count.
            If .ColNum < 1 Then .ColNum = 1
            iPrintTop = CShort(.PrintTopMargin * 100)
            iPrintLeft = CShort(.PrintLeftMargin * 100)
            If .ColNum > 1 Then
                ' Column spaces sit only between columns. For example, PrintWidth 4, ColSpace 0.5
                ' and ColNum 3 give (4.5/3 - 0.5) = 1.0, stored as 100.
                iColWidth = CShort(((.PrintWidth + .ColSpace) / .ColNum - .ColSpace) * 100)
            Else
                iColWidth = CShort(.PrintWidth * 100)
            End If
            iPrintHeight = CShort(.PrintHeight * 100)
            iColSpace = CShort(.ColSpace * 100)

            ' With the -1 offset, a zero top margin puts the edge at -1, so the top-edge test
            ' below skips it; the side margin is offset the same way.
            iFormTop = CShort(.TopMargin * 100) - 1
            For iRow = 0 To .NumDown - 1
                iFormLeft = iSideMargin - 1
                iFormBottom = (iFormTop + iFormHeight)
                For iCol As Integer = 0 To .NumAcross - 1
                    iFormRight = iFormLeft + iFormWidth
                    iX1 = GDIPictureBox.ScaleByWidth(picbox, iFormLeft, iPageW)
                    iX2 = GDIPictureBox.ScaleByWidth(picbox, iFormRight, iPageW)
                    iY1 = GDIPictureBox.ScaleByHeight(picbox, iFormTop, iPageH)
                    iY2 = GDIPictureBox.ScaleByHeight(picbox, iFormBottom, iPageH)
                    ' An edge is dashed only when it lies inside the page, so edges on the page
                    ' border are left undrawn.
                    If iFormLeft > 0 Then GDIPictureBox.DrawDashLine(picbox, iX1, iY1, iX1, iY2, Color.Black)
                    If iFormTop > 0 Then GDIPictureBox.DrawDashLine(picbox, iX1, iY1, iX2, iY1, Color.Black)
                    If iFormRight < iPageW Then GDIPictureBox.DrawDashLine(picbox, iX2, iY1, iX2, iY2, Color.Black)
                    If iFormBottom < iPageH Then GDIPictureBox.DrawDashLine(picbox, iX1, iY2, iX2, iY2, Color.Black)

                    'Draw page dividers if multiple columns
                    iAreaTop = iFormTop + iPrintTop
                    iAreaBottom = iAreaTop + iPrintHeight
                    iAreaLeft = iFormLeft + iPrintLeft
                    iAreaRight = iAreaLeft + iColWidth
                    iY1 = GDIPictureBox.ScaleByHeight(picbox, iAreaTop, iPageH)
                    iY2 = GDIPictureBox.ScaleByHeight(picbox, iAreaBottom, iPageH)
                    ' Each column is drawn left to right, and the next one starts a column width
                    ' plus one column space further on.
                    For j = 1 To .ColNum
                        iX1 = GDIPictureBox.ScaleByWidth(picbox, iAreaLeft, iPageW)
                        iX2 = GDIPictureBox.ScaleByWidth(picbox, iAreaRight, iPageW)
                        GDIPictureBox.DrawRectNoFill(picbox, iX1, iY1, iX2, iY2, Color.Black)
                        ' The fill is inset by one pixel on every side so it does not paint over
                        ' the black outline.
                        GDIPictureBox.DrawRectFilled(picbox, iX1 + 1, iY1 + 1, iX2 - 1, iY2 - 1, oColor)
                        iAreaLeft = iAreaLeft + iColWidth + iColSpace
                        iAreaRight = iAreaLeft + iColWidth
                    Next
                    ' Forms step across by HorizPitch and rows step down by VertPitch, so the gap
                    ' between forms is the pitch minus the form size.
                    iFormLeft = iFormLeft + iHorizPitch
                Next
                iFormTop = iFormTop + iVertPitch
            Next

        End With
    End Sub
End Class
End Namespace
