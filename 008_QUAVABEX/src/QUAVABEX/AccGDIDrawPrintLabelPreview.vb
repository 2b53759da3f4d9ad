' Draws two labelled diagrams into a PictureBox by painting off-screen onto a Bitmap sized to the
' control's client area and then swapping it in as the control's Image. PaintSheet shows a sheet
' corner with a two-by-two block of labels, marked with margin, pitch, label size and count
' callouts. PaintFrame shows a single label inside a frame, marked with margins, frame size and
' label size. Every position is a fixed fraction of the client width or height, so each diagram
' scales with the control. Both methods share the lazily created GDIGraphics helper and the
' private MyDrawArrowHead routine, which puts small arrow tips on the dimension lines.
Option Explicit On
Namespace QUAVABEX

Public Class AccGDIDrawPrintLabelPreview
    ''' <summary>
    ''' Passed as the colour argument when filling the sheet or frame background in both paint
    ''' methods, together with a True flag on DrawRectFilled.
    ''' </summary>
    Private Const mcPreview_BackgroundColor As Integer = &HC0C0C0

    ''' <summary>
    ''' Direction codes read only by the Select Case in MyDrawArrowHead; any other value matches no
    ''' branch, so no arrowhead is drawn.
    ''' </summary>
    Const ARROW_LEFT As Integer = 0
    Const ARROW_RIGHT As Integer = 1
    Const ARROW_UP As Integer = 2
    Const ARROW_DOWN As Integer = 3

    Private mGDIGraphics As AccGDIGraphics
    ''' <summary>
    ''' Created on first use and then kept, so every paint call and arrowhead on this instance draws
    ''' through the same helper object.
    ''' </summary>
    Private ReadOnly Property GDIGraphics() As AccGDIGraphics
        Get
            If mGDIGraphics Is Nothing Then
                mGDIGraphics = New AccGDIGraphics
            End If
            Return mGDIGraphics
        End Get
    End Property

    ''' <summary>
    ''' Each call rebuilds the whole diagram from the control's current client size and font, so it
    ''' can be repeated after a resize. Nothing is read from label settings; all text is fixed.
    ''' </summary>
    Public Sub PaintSheet(ByRef picbox As System.Windows.Forms.PictureBox)
        ' With Resume Next, a drawing call that raises an error is skipped and the following calls
        ' still run, so one failed step does not stop the rest of the diagram.
        On Error Resume Next
        Dim boxLeft(3) As Integer, boxTop(3) As Integer
        Dim boxRight(3) As Integer, boxBottom(3) As Integer
        Dim desc As String
        Dim desc2 As String
        Dim pcwPictureBoxClientWidth As Integer
        Dim pchPictureBoxClientHeight As Integer
        Dim pctx1 As Integer, pcty1 As Integer
        Dim pctx2 As Integer, pcty2 As Integer
        Dim lsFaceTextW1 As Integer, lsFaceTextH1 As Integer
        Dim lsFaceTextXPos As Integer, lsFaceTextYPos As Integer
        Dim lsFaceTextHalfH1 As Integer
        Dim lsFaceTextHalfW1 As Integer
        Dim lsFaceTextUnderlineWidth As Integer, lsFaceTextUnderlineHitE As Integer
        Dim lsFaceTextWidthA As Integer, lsFaceTextHeightA As Integer

        Dim gdib As System.Drawing.Bitmap = Nothing
        Dim lcForeColor As System.Drawing.Color

        lcForeColor = picbox.ForeColor
        ' The screen Graphics is only used to give the new Bitmap the display's resolution. All
        ' drawing goes to bmpgfx on the bitmap, and nothing appears on screen until the Image swap
        ' at the end.
        Using gdi As System.Drawing.Graphics = picbox.CreateGraphics
            gdib = New System.Drawing.Bitmap(picbox.ClientSize.Width, picbox.ClientSize.Height, gdi)
            Using bmpgfx As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(gdib)
                ' Grid-fitted ClearType text and anti-aliased lines apply to every PrintString and
                ' DrawLine below, because they all draw through bmpgfx.
                bmpgfx.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
                bmpgfx.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
                GDIGraphics.ClearGraphics(bmpgfx, picbox.BackColor)

                ' The sheet runs from 25% to 85% across and 30% to 85% down, which leaves room
                ' above and left for margin callouts, below for the across count and right for the
                ' down count. Example: a 400 by 200 client area gives pctx1 100, pctx2 340, pcty1
                ' 60, pcty2 170.
                pcwPictureBoxClientWidth = picbox.ClientRectangle.Width
                pchPictureBoxClientHeight = picbox.ClientRectangle.Height

                'select the box position and calculate middles
                pctx1 = pcwPictureBoxClientWidth * 0.25
                pcty1 = pchPictureBoxClientHeight * 0.3

                pctx2 = pcwPictureBoxClientWidth * 0.85
                pcty2 = pchPictureBoxClientHeight * 0.85

                'draw background of frame / sheet
                GDIGraphics.DrawRectFilled(bmpgfx, pctx1, pcty1, pctx2, pcty2, mcPreview_BackgroundColor, True)

                'draw the frame border
                GDIGraphics.DrawLine(bmpgfx, pctx1, pcty1, pctx2 + 1, pcty1, lcForeColor)
                ' Only the top and left edges of the sheet are outlined, so the right and bottom
                ' of the painted area have no border line.
                GDIGraphics.DrawLine(bmpgfx, pctx1, pcty1, pctx1, pcty2 + 1, lcForeColor)

                'Re calculate middles
                lsFaceTextW1 = pctx2 - pctx1
                ' Sheet width and height act as the unit for every label box below, so the four
                ' boxes keep their proportions at any control size.
                lsFaceTextH1 = pcty2 - pcty1

                'draw a box around the label with text
                boxLeft(0) = pctx1 + lsFaceTextW1 * 0.07
                ' Box 0 is the top-left label, 1 is top-right, 2 is bottom-left and 3 is
                ' bottom-right. Boxes 1 and 3 stop at pctx2 and boxes 2 and 3 stop at pcty2. With
                ' the 400-wide example, W1 is 240, boxLeft(0) rounds from 116.8 to 117,
                ' boxRight(0) is 285, boxLeft(1) is 309 and boxRight(1) is 340.
                boxTop(0) = pcty1 + lsFaceTextH1 * 0.15
                boxRight(0) = boxLeft(0) + lsFaceTextW1 * 0.7
                boxBottom(0) = boxTop(0) + lsFaceTextH1 * 0.6

                boxLeft(1) = boxRight(0) + lsFaceTextW1 * 0.1
                boxTop(1) = boxTop(0)
                boxRight(1) = pctx2
                boxBottom(1) = boxBottom(0)

                boxLeft(2) = boxLeft(0)
                boxTop(2) = boxBottom(0) + lsFaceTextH1 * 0.1
                boxRight(2) = boxRight(0)
                boxBottom(2) = pcty2

                boxLeft(3) = boxLeft(1)
                boxTop(3) = boxTop(2)
                boxRight(3) = pctx2
                boxBottom(3) = pcty2

                ' Every box gets a white fill plus top and left edges. A bottom edge is added only
                ' for the top row (n 0 and 1) and a right edge only for the left column (n 0 and
                ' 2), so the edges that lie on the sheet boundary are left open.
                For n As Integer = 0 To 3
                    GDIGraphics.DrawRectFilled(bmpgfx, boxLeft(n), boxTop(n), boxRight(n), boxBottom(n), Color.White)
                    GDIGraphics.DrawLine(bmpgfx, boxLeft(n), boxTop(n), boxRight(n) + 1, boxTop(n), lcForeColor)
                    GDIGraphics.DrawLine(bmpgfx, boxLeft(n), boxTop(n), boxLeft(n), boxBottom(n) + 1, lcForeColor)

                    If n <= 1 Then
                        GDIGraphics.DrawLine(bmpgfx, boxLeft(n), boxBottom(n), boxRight(n) + 1, boxBottom(n), lcForeColor)
                    End If
                    If (n Mod 2) = 0 Then
                        GDIGraphics.DrawLine(bmpgfx, boxRight(n), boxTop(n), boxRight(n), boxBottom(n) + 1, lcForeColor)
                    End If
                Next n

                'calculate center positions
                lsFaceTextHalfW1 = pctx1 * 2 \ 3
                ' HalfW1 and HalfH1 are the outer ends of the extension lines in the left and top
                ' margin areas. Because * binds before \, pctx1 of 100 gives 200 \ 3 = 66, and
                ' pcty1 of 60 gives HalfH1 30.
                lsFaceTextHalfH1 = pcty1 \ 2

                '' TOP DOWN ***************************************************************************************
                desc = "Top Margin "

                ' Extension lines go from x HalfW1 to just short of the sheet at the sheet top and
                ' at the first label top. The caption sits above the sheet top, right-aligned to
                ' pctx1.
                GDIGraphics.StringSize(bmpgfx, picbox.Font, desc, lsFaceTextWidthA, lsFaceTextHeightA)
                GDIGraphics.DrawLine(bmpgfx, lsFaceTextHalfW1, pcty1, pctx1 - 2, pcty1, lcForeColor)

                GDIGraphics.DrawLine(bmpgfx, lsFaceTextHalfW1, boxTop(0), boxLeft(0) - 2, boxTop(0), lcForeColor)

                lsFaceTextYPos = pcty1 - lsFaceTextHeightA - 2
                lsFaceTextXPos = pctx1 - lsFaceTextWidthA
                GDIGraphics.PrintString(bmpgfx, picbox, desc, lsFaceTextXPos, lsFaceTextYPos)

                ' The pointer drops from the sheet top to halfway toward the label top, then turns
                ' right to the middle of the margin strip. In the example it turns at (66 + 100) \
                ' 2 = 83, and the arrow tip is placed one pixel short, at 82.
                lsFaceTextXPos = (lsFaceTextHalfW1 + lsFaceTextXPos) \ 2
                lsFaceTextYPos = (pcty1 + boxTop(0)) \ 2

                GDIGraphics.DrawLine(bmpgfx, lsFaceTextXPos, pcty1, lsFaceTextXPos, lsFaceTextYPos, lcForeColor) 'line up
                GDIGraphics.DrawLine(bmpgfx, lsFaceTextXPos, lsFaceTextYPos, (lsFaceTextHalfW1 + pctx1) \ 2, lsFaceTextYPos, lcForeColor) 'line across

                MyDrawArrowHead(bmpgfx, picbox, (lsFaceTextHalfW1 + pctx1) \ 2 - 1, lsFaceTextYPos, ARROW_RIGHT)

                '' ' vert pitch note --===== vertical from the top label local left to the top label second local left
                desc = "Vertical Pitch "

                ' A third extension line marks the top of the lower label row. The caption is
                ' centred vertically between the two label tops and right-aligned to pctx1, while
                ' the pitch line runs at HalfW1 + 4.
                GDIGraphics.StringSize(bmpgfx, picbox.Font, desc, lsFaceTextWidthA, lsFaceTextHeightA)
                GDIGraphics.DrawLine(bmpgfx, lsFaceTextHalfW1, boxTop(2), boxLeft(0) - 2, boxTop(2), lcForeColor)

                ' The line rises from the caption's top to boxTop(0) and resumes 2 pixels below
                ' the caption down to boxTop(2), so the text sits in a gap in the dimension line.
                lsFaceTextYPos = (boxTop(0) + boxTop(2) - lsFaceTextHeightA) \ 2 - 1
                lsFaceTextXPos = lsFaceTextHalfW1 + 4
                GDIGraphics.PrintString(bmpgfx, picbox, desc, pctx1 - lsFaceTextWidthA, lsFaceTextYPos)
                GDIGraphics.DrawLine(bmpgfx, lsFaceTextXPos, lsFaceTextYPos, lsFaceTextXPos, boxTop(0), lcForeColor) '-----
                MyDrawArrowHead(bmpgfx, picbox, lsFaceTextXPos, boxTop(0), ARROW_UP)
                lsFaceTextYPos = lsFaceTextYPos + lsFaceTextHeightA + 2
                GDIGraphics.DrawLine(bmpgfx, lsFaceTextXPos, lsFaceTextYPos, lsFaceTextXPos, boxTop(2), lcForeColor) '---
                MyDrawArrowHead(bmpgfx, picbox, lsFaceTextXPos, boxTop(2), ARROW_DOWN)

                '' side margin note
                '' LEFT ***************************************************************************************
                desc = "Side Margin"

                ' These extension lines run upward from the sheet's left edge and from the first
                ' label's left edge to y HalfH1, ending 2 pixels short of the sheet.
                GDIGraphics.StringSize(bmpgfx, picbox.Font, desc, lsFaceTextWidthA, lsFaceTextHeightA)
                GDIGraphics.DrawLine(bmpgfx, pctx1, lsFaceTextHalfH1, pctx1, pcty1 - 2, lcForeColor)

                GDIGraphics.DrawLine(bmpgfx, boxLeft(0), lsFaceTextHalfH1, boxLeft(0), boxTop(0) - 2, lcForeColor)

                ' A short pointer drops from 3 pixels above HalfH1 to halfway between HalfH1 and
                ' the sheet top, centred between the two extension lines. Its caption is centred
                ' on the same x and drawn 4 pixels above HalfH1.
                lsFaceTextXPos = (pctx1 + boxLeft(0)) \ 2
                lsFaceTextYPos = (lsFaceTextHalfH1 + pcty1) \ 2

                GDIGraphics.DrawLine(bmpgfx, lsFaceTextXPos, lsFaceTextHalfH1 - 3, lsFaceTextXPos, lsFaceTextYPos, lcForeColor)

                MyDrawArrowHead(bmpgfx, picbox, lsFaceTextXPos, lsFaceTextYPos - 1, ARROW_DOWN)

                lsFaceTextXPos = lsFaceTextXPos - (lsFaceTextWidthA \ 2)
                lsFaceTextYPos = lsFaceTextHalfH1 - 4 - lsFaceTextHeightA

                GDIGraphics.PrintString(bmpgfx, picbox, desc, lsFaceTextXPos, lsFaceTextYPos)

                '' hor pitch note ' --=== 
                GDIGraphics.DrawLine(bmpgfx, boxLeft(1), lsFaceTextHalfH1, boxLeft(1), boxTop(0) - 2, lcForeColor)

                ' A third extension line at the top-right label's left edge pairs with the one at
                ' boxLeft(0), so the pitch spans from one label's left edge to the next.
                desc = " Horizontal Pitch "

                GDIGraphics.StringSize(bmpgfx, picbox.Font, desc, lsFaceTextWidthA, lsFaceTextHeightA)
                ' The caption is centred between boxLeft(0) and boxLeft(1) with its top at HalfH1.
                ' YPos is half a text height lower, so the two arrow lines meet the caption's
                ' vertical middle.
                lsFaceTextXPos = boxLeft(0) + (boxLeft(1) - boxLeft(0) - lsFaceTextWidthA) \ 2
                lsFaceTextYPos = lsFaceTextHalfH1 + (lsFaceTextHeightA \ 2)
                GDIGraphics.PrintString(bmpgfx, picbox, desc, lsFaceTextXPos, lsFaceTextHalfH1)

                GDIGraphics.DrawLine(bmpgfx, lsFaceTextXPos, lsFaceTextYPos, boxLeft(0), lsFaceTextYPos, lcForeColor) '--
                MyDrawArrowHead(bmpgfx, picbox, boxLeft(0), lsFaceTextYPos, ARROW_LEFT)

                lsFaceTextXPos = lsFaceTextXPos + lsFaceTextWidthA '----=
                GDIGraphics.DrawLine(bmpgfx, lsFaceTextXPos, lsFaceTextYPos, boxLeft(1), lsFaceTextYPos, lcForeColor)
                MyDrawArrowHead(bmpgfx, picbox, boxLeft(1), lsFaceTextYPos, ARROW_RIGHT)

                ' label width  ' MID LEFT  --=
                desc = " Label Width "

                ' Caption sits one third of the way across and down the top-left label, with its
                ' half size subtracted so its centre lands on that point. The / 2 gives a Double
                ' that is rounded back into the Integer YPos.
                GDIGraphics.StringSize(bmpgfx, picbox.Font, desc, lsFaceTextWidthA, lsFaceTextHeightA)
                lsFaceTextXPos = boxLeft(0) + (boxRight(0) - boxLeft(0)) \ 3 - lsFaceTextWidthA \ 2
                lsFaceTextYPos = boxTop(0) + (boxBottom(1) - boxTop(0)) \ 3 - lsFaceTextHeightA \ 2
                GDIGraphics.PrintString(bmpgfx, picbox, desc, lsFaceTextXPos, lsFaceTextYPos)
                lsFaceTextYPos = lsFaceTextYPos + (lsFaceTextHeightA / 2)

                GDIGraphics.DrawLine(bmpgfx, lsFaceTextXPos, lsFaceTextYPos, boxLeft(0), lsFaceTextYPos, lcForeColor)
                MyDrawArrowHead(bmpgfx, picbox, boxLeft(0), lsFaceTextYPos, ARROW_LEFT)

                lsFaceTextXPos = lsFaceTextXPos + lsFaceTextWidthA
                GDIGraphics.DrawLine(bmpgfx, lsFaceTextXPos, lsFaceTextYPos, boxRight(0), lsFaceTextYPos, lcForeColor) '--=
                MyDrawArrowHead(bmpgfx, picbox, boxRight(0), lsFaceTextYPos, ARROW_RIGHT)

                ' label height
                desc = "Label Height"

                ' 2 * (width) \ 3 multiplies before the integer divide, placing this caption two
                ' thirds across and down so it does not overlap the width caption. Text is centred
                ' on XPos, and the vertical line reuses XPos.
                GDIGraphics.StringSize(bmpgfx, picbox.Font, desc, lsFaceTextWidthA, lsFaceTextHeightA)
                lsFaceTextXPos = boxLeft(0) + 2 * (boxRight(0) - boxLeft(0)) \ 3
                lsFaceTextYPos = boxTop(0) + 2 * (boxBottom(1) - boxTop(0)) \ 3 - (lsFaceTextHeightA \ 2) - 1
                GDIGraphics.PrintString(bmpgfx, picbox, desc, lsFaceTextXPos - lsFaceTextWidthA \ 2, lsFaceTextYPos)
                ' Up arrow to the label top from the caption top, and down arrow to the label
                ' bottom from 2 pixels below the caption, leaving a gap for the text.
                GDIGraphics.DrawLine(bmpgfx, lsFaceTextXPos, lsFaceTextYPos, lsFaceTextXPos, boxTop(0), lcForeColor)

                MyDrawArrowHead(bmpgfx, picbox, lsFaceTextXPos, boxTop(0), ARROW_UP)
                lsFaceTextYPos = lsFaceTextYPos + lsFaceTextHeightA + 2
                GDIGraphics.DrawLine(bmpgfx, lsFaceTextXPos, lsFaceTextYPos, lsFaceTextXPos, boxBottom(0), lcForeColor)
                MyDrawArrowHead(bmpgfx, picbox, lsFaceTextXPos, boxBottom(0), ARROW_DOWN)


                'labels across
                desc = " Number Across "

                ' The caption is printed 3 pixels below the sheet bottom, centred one third of the
                ' way across the sheet, with lines at its mid-height running out to pctx1 and
                ' pctx2.
                GDIGraphics.StringSize(bmpgfx, picbox.Font, desc, lsFaceTextWidthA, lsFaceTextHeightA)
                lsFaceTextXPos = pctx1 + (pctx2 - pctx1) \ 3 - lsFaceTextWidthA \ 2 'take away half width of the text
                lsFaceTextYPos = pcty2 + 3   'take the height of the text (for plotting)
                GDIGraphics.PrintString(bmpgfx, picbox, desc, lsFaceTextXPos, lsFaceTextYPos)
                lsFaceTextYPos = lsFaceTextYPos + (lsFaceTextHeightA / 2)
                GDIGraphics.DrawLine(bmpgfx, lsFaceTextXPos, lsFaceTextYPos, pctx1, lsFaceTextYPos, lcForeColor)

                lsFaceTextXPos = lsFaceTextXPos + lsFaceTextWidthA
                GDIGraphics.DrawLine(bmpgfx, lsFaceTextXPos, lsFaceTextYPos, pctx2, lsFaceTextYPos, lcForeColor) 'line across
                MyDrawArrowHead(bmpgfx, picbox, pctx2 - 1, lsFaceTextYPos, ARROW_RIGHT) ' direction


                ' Number down '' this bit is a little convoluted as it is a rotated text display
                desc = "Number"

                ' The two words are stacked rather than rotated. Both are measured so the block
                ' can be centred on the sheet's vertical middle, and the vertical line is placed
                ' at half the width of the lower word.
                GDIGraphics.StringSize(bmpgfx, picbox.Font, desc, lsFaceTextWidthA, lsFaceTextHeightA)
                desc2 = "Down"

                GDIGraphics.StringSize(bmpgfx, picbox.Font, desc2, lsFaceTextUnderlineWidth, lsFaceTextUnderlineHitE)

                lsFaceTextXPos = pctx2 + 2
                lsFaceTextYPos = (pcty1 + pcty2) \ 2 - (lsFaceTextHeightA) - 1

                GDIGraphics.PrintString(bmpgfx, picbox, desc, lsFaceTextXPos, lsFaceTextYPos)
                GDIGraphics.PrintString(bmpgfx, picbox, desc2, lsFaceTextXPos, lsFaceTextYPos + lsFaceTextHeightA)
                lsFaceTextXPos = lsFaceTextXPos + (lsFaceTextUnderlineWidth \ 2)

                GDIGraphics.DrawLine(bmpgfx, lsFaceTextXPos, lsFaceTextYPos, lsFaceTextXPos, pcty1, lcForeColor)
                ' The lower line starts 2 pixels below the combined height of both words, so it
                ' does not cross the text, and ends at the sheet bottom with a down arrow one
                ' pixel inside.
                lsFaceTextYPos = lsFaceTextYPos + lsFaceTextHeightA + lsFaceTextUnderlineHitE + 2
                GDIGraphics.DrawLine(bmpgfx, lsFaceTextXPos, lsFaceTextYPos, lsFaceTextXPos, pcty2, lcForeColor) ' lines down
                MyDrawArrowHead(bmpgfx, picbox, lsFaceTextXPos, pcty2 - 1, ARROW_DOWN)

                'Paint picture to the screen and move graphics from the bitmap back to the picture object
                Dim oldImage As System.Drawing.Image = picbox.Image
                ' The old Image is held, replaced, then disposed, so the control never refers to a
                ' disposed bitmap. The new bitmap is not disposed here; the control keeps it until
                ' the next call replaces and disposes it.
                picbox.Image = gdib
                If oldImage IsNot Nothing Then oldImage.Dispose()
            End Using
        End Using

    End Sub

    'draw the preview of a bit of the paper, either as the top, side, or as the label height,width etc.
    Public Sub PaintFrame(ByRef picbox As System.Windows.Forms.PictureBox)
        ' Same pipeline as PaintSheet: bitmap, cleared background, fractional layout, then Image
        ' swap. Here it draws one label inside a fully outlined frame, with frame, margin and
        ' label dimension callouts.
        On Error Resume Next
        Dim boxLeft(3) As Integer, boxTop(3) As Integer
        Dim boxRight(3) As Integer, boxBottom(3) As Integer
        Dim desc As String
        Dim desc2 As String
        Dim pcwPictureBoxClientWidth As Integer
        Dim pchPictureBoxClientHeight As Integer
        Dim pctx1 As Integer, pcty1 As Integer
        Dim pctx2 As Integer, pcty2 As Integer
        Dim lsFaceTextW1 As Integer, lsFaceTextH1 As Integer
        Dim lsFaceTextXPos As Integer, lsFaceTextYPos As Integer
        Dim lsFaceTextHalfH1 As Integer
        Dim lsFaceTextHalfW1 As Integer
        Dim lsFaceTextUnderlineWidth As Integer, lsFaceTextUnderlineHitE As Integer
        Dim lsFaceTextWidthA As Integer, lsFaceTextHeightA As Integer
        Dim gdib As System.Drawing.Bitmap = Nothing
        Dim lcForeColor As System.Drawing.Color

        lcForeColor = picbox.ForeColor
        Using gdi As System.Drawing.Graphics = picbox.CreateGraphics
            gdib = New System.Drawing.Bitmap(picbox.ClientSize.Width, picbox.ClientSize.Height, gdi)
            Using bmpgfx As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(gdib)
                bmpgfx.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
                bmpgfx.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
                GDIGraphics.ClearGraphics(bmpgfx, picbox.BackColor)

                'get the size of the client rectangle of the picture box
                pcwPictureBoxClientWidth = picbox.ClientRectangle.Width
                ' Client size is read after the bitmap is created, so layout and bitmap both use
                ' the size the control has at that moment.
                pchPictureBoxClientHeight = picbox.ClientRectangle.Height

                'select the box position and calculate middles
                pctx1 = pcwPictureBoxClientWidth * 0.2
                ' The frame spans 20% to 80% across, narrower on the right than PaintSheet,
                ' leaving room for the stacked height caption. Example: a 400-wide client gives
                ' pctx1 80 and pctx2 320.
                pcty1 = pchPictureBoxClientHeight * 0.3

                pctx2 = pcwPictureBoxClientWidth * 0.8
                pcty2 = pchPictureBoxClientHeight * 0.85

                'draw background of frame / sheet
                GDIGraphics.DrawRectFilled(bmpgfx, pctx1, pcty1, pctx2, pcty2, mcPreview_BackgroundColor, True)

                'draw single border
                GDIGraphics.DrawRectNoFill(bmpgfx, pctx1, pcty1, pctx2 + 1, pcty2 + 1, lcForeColor)

                'get the size of the label, within the frame
                lsFaceTextW1 = pctx2 - pctx1
                ' One box fills 86% of the frame width and 70% of its height, starting 7% and 15%
                ' in. With W1 of 240 from the example, boxLeft(0) rounds from 96.8 to 97 and
                ' boxRight(0) from 303.4 to 303.
                lsFaceTextH1 = pcty2 - pcty1

                'draw a box around the label with text
                'a single box at start
                boxLeft(0) = pctx1 + lsFaceTextW1 * 0.07
                boxTop(0) = pcty1 + lsFaceTextH1 * 0.15
                boxRight(0) = boxLeft(0) + lsFaceTextW1 * 0.86
                boxBottom(0) = boxTop(0) + lsFaceTextH1 * 0.7

                ' Unlike PaintSheet, all four edges are drawn, because this box never reaches the
                ' frame boundary.
                Dim n As Integer = 0
                GDIGraphics.DrawRectFilled(bmpgfx, boxLeft(n), boxTop(n), boxRight(n), boxBottom(n), Color.White)
                GDIGraphics.DrawLine(bmpgfx, boxLeft(n), boxTop(n), boxRight(n) + 1, boxTop(n), lcForeColor) '-------
                GDIGraphics.DrawLine(bmpgfx, boxLeft(n), boxTop(n), boxLeft(n), boxBottom(n) + 1, lcForeColor) '|
                GDIGraphics.DrawLine(bmpgfx, boxLeft(n), boxBottom(n), boxRight(n) + 1, boxBottom(n), lcForeColor) ' -----
                GDIGraphics.DrawLine(bmpgfx, boxRight(n), boxTop(n), boxRight(n), boxBottom(n) + 1, lcForeColor) ' |

                'calculate center positions
                lsFaceTextHalfW1 = pctx1 * 2 \ 3
                lsFaceTextHalfH1 = pcty1 \ 2

                '' TOP DOWN ***************************************************************************************
                desc = "Top"
                ' The caption is split into two stacked words. Both are right-aligned by the width
                ' of the second word, with the block starting 2 pixels below the box top.
                desc2 = "Marg "

                GDIGraphics.StringSize(bmpgfx, picbox.Font, desc, lsFaceTextWidthA, lsFaceTextHeightA)
                GDIGraphics.StringSize(bmpgfx, picbox.Font, desc2, lsFaceTextUnderlineWidth, lsFaceTextUnderlineHitE)

                GDIGraphics.DrawLine(bmpgfx, lsFaceTextHalfW1, pcty1, pctx1 - 2, pcty1, lcForeColor)

                GDIGraphics.DrawLine(bmpgfx, lsFaceTextHalfW1, boxTop(0), boxLeft(0) - 2, boxTop(0), lcForeColor)

                lsFaceTextYPos = boxTop(0) + 2
                lsFaceTextXPos = pctx1 - lsFaceTextUnderlineWidth
                GDIGraphics.PrintString(bmpgfx, picbox, desc, lsFaceTextXPos, lsFaceTextYPos)
                GDIGraphics.PrintString(bmpgfx, picbox, desc2, lsFaceTextXPos, lsFaceTextYPos + lsFaceTextHeightA)

                ' The pointer here runs from the box top up to halfway toward the frame top, then
                ' across to the middle of the margin strip with a right arrow, mirroring the
                ' PaintSheet top-margin pointer.
                lsFaceTextXPos = (lsFaceTextHalfW1 + lsFaceTextXPos) \ 2
                lsFaceTextYPos = (pcty1 + boxTop(0)) \ 2

                GDIGraphics.DrawLine(bmpgfx, lsFaceTextXPos, boxTop(0), lsFaceTextXPos, lsFaceTextYPos, lcForeColor) 'line up
                GDIGraphics.DrawLine(bmpgfx, lsFaceTextXPos, lsFaceTextYPos, (lsFaceTextHalfW1 + pctx1) \ 2, lsFaceTextYPos, lcForeColor) 'line across

                MyDrawArrowHead(bmpgfx, picbox, (lsFaceTextHalfW1 + pctx1) \ 2 - 1, lsFaceTextYPos, ARROW_RIGHT)

                ' frame height note
                desc = "Frame Height"

                GDIGraphics.StringSize(bmpgfx, picbox.Font, desc, lsFaceTextWidthA, lsFaceTextHeightA)

                ' The caption is centred both ways in the box. The up and down lines share its
                ' centre x, leaving a gap for the text as in PaintSheet.
                lsFaceTextYPos = (boxTop(0) + boxBottom(0) - lsFaceTextHeightA) \ 2 - 1
                lsFaceTextXPos = (boxLeft(0) + boxRight(0)) \ 2
                GDIGraphics.PrintString(bmpgfx, picbox, desc, lsFaceTextXPos - lsFaceTextWidthA \ 2, lsFaceTextYPos)
                GDIGraphics.DrawLine(bmpgfx, lsFaceTextXPos, lsFaceTextYPos, lsFaceTextXPos, boxTop(0), lcForeColor) '-----
                MyDrawArrowHead(bmpgfx, picbox, lsFaceTextXPos, boxTop(0), ARROW_UP)
                lsFaceTextYPos = lsFaceTextYPos + lsFaceTextHeightA + 2
                GDIGraphics.DrawLine(bmpgfx, lsFaceTextXPos, lsFaceTextYPos, lsFaceTextXPos, boxBottom(0), lcForeColor) '---
                MyDrawArrowHead(bmpgfx, picbox, lsFaceTextXPos, boxBottom(0), ARROW_DOWN)

                '' side margin note
                '' LEFT ***************************************************************************************
                desc = "Left Margin"

                ' Same extension and pointer layout as the PaintSheet side margin, using the
                ' frame's left edge and the box's left edge above the frame.
                GDIGraphics.StringSize(bmpgfx, picbox.Font, desc, lsFaceTextWidthA, lsFaceTextHeightA)
                GDIGraphics.DrawLine(bmpgfx, pctx1, lsFaceTextHalfH1, pctx1, pcty1 - 2, lcForeColor)

                GDIGraphics.DrawLine(bmpgfx, boxLeft(0), lsFaceTextHalfH1, boxLeft(0), boxTop(0) - 2, lcForeColor)

                lsFaceTextXPos = (pctx1 + boxLeft(0)) \ 2
                lsFaceTextYPos = (lsFaceTextHalfH1 + pcty1) \ 2

                GDIGraphics.DrawLine(bmpgfx, lsFaceTextXPos, lsFaceTextHalfH1 - 3, lsFaceTextXPos, lsFaceTextYPos, lcForeColor)

                MyDrawArrowHead(bmpgfx, picbox, lsFaceTextXPos, lsFaceTextYPos - 1, ARROW_DOWN)

                lsFaceTextXPos = lsFaceTextXPos - (lsFaceTextWidthA \ 2)
                lsFaceTextYPos = lsFaceTextHalfH1 - 4 - lsFaceTextHeightA

                GDIGraphics.PrintString(bmpgfx, picbox, desc, lsFaceTextXPos, lsFaceTextYPos)

                ' Extension lines at boxLeft(0) and boxRight(0) bound a caption centred across the
                ' box at HalfH1, with left and right arrows at its mid-height.
                desc = " Frame Width "

                GDIGraphics.StringSize(bmpgfx, picbox.Font, desc, lsFaceTextWidthA, lsFaceTextHeightA)
                GDIGraphics.DrawLine(bmpgfx, boxRight(0), lsFaceTextHalfH1, boxRight(0), boxTop(0) - 2, lcForeColor)
                lsFaceTextXPos = boxLeft(0) + (boxRight(0) - boxLeft(0) - lsFaceTextWidthA) \ 2
                lsFaceTextYPos = lsFaceTextHalfH1 + (lsFaceTextHeightA \ 2)
                GDIGraphics.PrintString(bmpgfx, picbox, desc, lsFaceTextXPos, lsFaceTextHalfH1)

                GDIGraphics.DrawLine(bmpgfx, lsFaceTextXPos, lsFaceTextYPos, boxLeft(0), lsFaceTextYPos, lcForeColor) '--
                MyDrawArrowHead(bmpgfx, picbox, boxLeft(0), lsFaceTextYPos, ARROW_LEFT)

                lsFaceTextXPos = lsFaceTextXPos + lsFaceTextWidthA '----=
                GDIGraphics.DrawLine(bmpgfx, lsFaceTextXPos, lsFaceTextYPos, boxRight(0), lsFaceTextYPos, lcForeColor)
                MyDrawArrowHead(bmpgfx, picbox, boxRight(0), lsFaceTextYPos, ARROW_RIGHT)

                ' label width ' =--- this bit is new
                desc = " Label Width "
                GDIGraphics.StringSize(bmpgfx, picbox.Font, desc, lsFaceTextWidthA, lsFaceTextHeightA)
                ' Centred under the whole frame, 3 pixels below its bottom. Unlike the across
                ' count in PaintSheet, both ends get an arrow, placed one pixel inside pctx1 and
                ' pctx2.
                lsFaceTextXPos = pctx1 + (pctx2 - pctx1) \ 2 - lsFaceTextWidthA \ 2 'take away half width of the text
                lsFaceTextYPos = pcty2 + 3   'take the height of the text (for plotting)

                GDIGraphics.PrintString(bmpgfx, picbox, desc, lsFaceTextXPos, lsFaceTextYPos)
                lsFaceTextYPos = lsFaceTextYPos + (lsFaceTextHeightA / 2)
                GDIGraphics.DrawLine(bmpgfx, lsFaceTextXPos, lsFaceTextYPos, pctx1, lsFaceTextYPos, lcForeColor)
                MyDrawArrowHead(bmpgfx, picbox, pctx1 + 1, lsFaceTextYPos, ARROW_LEFT)

                lsFaceTextXPos = lsFaceTextXPos + lsFaceTextWidthA
                GDIGraphics.DrawLine(bmpgfx, lsFaceTextXPos, lsFaceTextYPos, pctx2, lsFaceTextYPos, lcForeColor) 'line across
                MyDrawArrowHead(bmpgfx, picbox, pctx2 - 1, lsFaceTextYPos, ARROW_RIGHT) ' direction

                ' label height
                desc = "Label"
                ' Two stacked words sit 4 pixels right of the frame, centred on its vertical
                ' middle. The vertical line runs at half the width of the lower word, with arrows
                ' one pixel inside the frame top and bottom.
                desc2 = "Height"

                GDIGraphics.StringSize(bmpgfx, picbox.Font, desc, lsFaceTextWidthA, lsFaceTextHeightA)
                GDIGraphics.StringSize(bmpgfx, picbox.Font, desc2, lsFaceTextUnderlineWidth, lsFaceTextUnderlineHitE)
                lsFaceTextXPos = pctx2 + 4
                lsFaceTextYPos = (pcty1 + pcty2) \ 2 - (lsFaceTextHeightA) - 1
                GDIGraphics.PrintString(bmpgfx, picbox, desc, lsFaceTextXPos, lsFaceTextYPos)
                GDIGraphics.PrintString(bmpgfx, picbox, desc2, lsFaceTextXPos, lsFaceTextYPos + lsFaceTextHeightA)
                lsFaceTextXPos = lsFaceTextXPos + (lsFaceTextUnderlineWidth \ 2)

                GDIGraphics.DrawLine(bmpgfx, lsFaceTextXPos, lsFaceTextYPos, lsFaceTextXPos, pcty1, lcForeColor)
                MyDrawArrowHead(bmpgfx, picbox, lsFaceTextXPos, pcty1 + 1, ARROW_UP)
                lsFaceTextYPos = lsFaceTextYPos + lsFaceTextHeightA + lsFaceTextUnderlineHitE + 2
                GDIGraphics.DrawLine(bmpgfx, lsFaceTextXPos, lsFaceTextYPos, lsFaceTextXPos, pcty2, lcForeColor) ' lines down
                MyDrawArrowHead(bmpgfx, picbox, lsFaceTextXPos, pcty2 - 1, ARROW_DOWN)

                'Paint picture to the screen and move graphics from the bitmap back to the picture object
                Dim oldImage As System.Drawing.Image = picbox.Image
                ' Same swap and disposal order as in PaintSheet.
                picbox.Image = gdib
                If oldImage IsNot Nothing Then oldImage.Dispose()
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Each arrowhead is three one-pixel lines stacked away from the tip. The first two are 3
    ''' pixels long, from offset -1 to +2, and the third is widened by one pixel at each end.
    ''' Example: ARROW_LEFT at (50, 20) draws verticals at x 51 and 52 from y 19 to 22, then x 53
    ''' from 18 to 23.
    ''' </summary>
    Private Sub MyDrawArrowHead(ByRef g As System.Drawing.Graphics, ByRef pic As System.Windows.Forms.PictureBox, ByVal xpos As Integer, ByVal ypos As Integer, ByVal lDirection As Integer)
        'is draws the arrowheads either up , down left or right
        On Error Resume Next
        Dim xs As Integer, xe As Integer, ys As Integer, ye As Integer
        Dim lcColor As System.Drawing.Color

        lcColor = pic.ForeColor
        ' Left and right arrows step along x from the tip: +1 for left and -1 for right. Down and
        ' up arrows step along y: -1 for down and +1 for up. Callers therefore pass the point the
        ' arrow should touch, often adjusted by one pixel to keep it inside a boundary.
        Select Case lDirection
            Case ARROW_LEFT 'pointing left
                xs = xpos + 1
                ys = ypos - 1
                ye = ypos + 2
                GDIGraphics.DrawLine(g, xs, ys, xs, ye, lcColor)
                xs = xs + 1
                GDIGraphics.DrawLine(g, xs, ys, xs, ye, lcColor)
                xs = xs + 1
                ys = ys - 1
                ye = ye + 1
                GDIGraphics.DrawLine(g, xs, ys, xs, ye, lcColor)
            Case ARROW_RIGHT 'pointing right
                xs = xpos - 1
                ys = ypos - 1
                ye = ypos + 2
                GDIGraphics.DrawLine(g, xs, ys, xs, ye, lcColor)
                xs = xs - 1
                GDIGraphics.DrawLine(g, xs, ys, xs, ye, lcColor)
                xs = xs - 1
                ys = ys - 1
                ye = ye + 1
                GDIGraphics.DrawLine(g, xs, ys, xs, ye, lcColor)
            Case ARROW_DOWN 'pointing down
                xs = xpos - 1
                xe = xpos + 2
                ys = ypos - 1
                GDIGraphics.DrawLine(g, xs, ys, xe, ys, lcColor)
                ys = ys - 1
                GDIGraphics.DrawLine(g, xs, ys, xe, ys, lcColor)
                xs = xs - 1
                xe = xe + 1
                ys = ys - 1
                GDIGraphics.DrawLine(g, xs, ys, xe, ys, lcColor)
            Case ARROW_UP 'pointing up
                xs = xpos - 1
                xe = xpos + 2
                ys = ypos + 1
                GDIGraphics.DrawLine(g, xs, ys, xe, ys, lcColor)
                ys = ys + 1
                GDIGraphics.DrawLine(g, xs, ys, xe, ys, lcColor)
                xs = xs - 1
                xe = xe + 1
                ys = ys + 1
                GDIGraphics.DrawLine(g, xs, ys, xe, ys, lcColor)
        End Select
    End Sub
End Class
End Namespace
