' Draws points, lines, rectangles and text straight onto a PictureBox or a Panel, and measures
' text in that control's font. Every call opens its own Graphics with CreateGraphics and disposes
' it before returning, so the methods share no state and need no call order. Whatever they draw is
' not retained: the control's next repaint erases it. Each overload that takes an Integer colour
' turns it into an opaque Color, then forwards to the matching Color overload. Text is measured
' and drawn with the same GenericTypographic format and ClearTypeGridFit hint, so a StringSize
' result matches what PrintString draws.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Namespace QUAVABEX
'20220919
Public Class AccGDIPictureBox

    ''' <summary>
    ''' Returns the width of the client area in pixels, which excludes borders. ScaleByWidth scales
    ''' against this same value.
    ''' </summary>
    Public Function ScaleWidth(ByRef objPictureBox As System.Windows.Forms.PictureBox) As Integer
        ' On Error Resume Next

        Return objPictureBox.ClientRectangle.Width
    End Function

    Public Function ScaleHeight(ByRef objPictureBox As System.Windows.Forms.PictureBox) As Integer
        ' On Error Resume Next

        Return objPictureBox.ClientRectangle.Height
    End Function

    ''' <summary>
    ''' Maps x1 from a logical width of iScaleWidth onto the client width. For example, x1=50,
    ''' client width 300 and iScaleWidth=200 give 15000/200=75. x1*width is Integer multiplication
    ''' and must fit in an Integer. The / then works in Double and CInt rounds half to even, so
    ''' 1*3/2=1.5 becomes 2. A zero iScaleWidth gives an infinite or NaN Double, which CInt cannot
    ''' convert, so the call throws.
    ''' </summary>
    Public Function ScaleByWidth(ByRef objPictureBox As System.Windows.Forms.PictureBox, ByVal x1 As Integer, ByVal iScaleWidth As Integer) As Integer
        ' On Error Resume Next

        Return CInt(x1 * objPictureBox.ClientRectangle.Width / iScaleWidth)
    End Function

    ''' <summary>
    ''' Vertical form of ScaleByWidth with the same rules. For example, y1=40, client height 250 and
    ''' iScaleHeight=100 give 10000/100=100.
    ''' </summary>
    Public Function ScaleByHeight(ByRef objPictureBox As System.Windows.Forms.PictureBox, ByVal y1 As Integer, ByVal iScaleHeight As Integer) As Integer
        ' On Error Resume Next

        Return CInt(y1 * objPictureBox.ClientRectangle.Height / iScaleHeight)
    End Function


    ''' <summary>
    ''' Paints the whole client area in BackColor. This removes everything drawn through the other
    ''' methods, because none of it was kept.
    ''' </summary>
    Public Sub ClearGraphics(ByRef objPictureBox As System.Windows.Forms.PictureBox)
        ' On Error Resume Next

        Using objGraphics As Graphics = objPictureBox.CreateGraphics()

            objGraphics.Clear(objPictureBox.BackColor)
        End Using

    End Sub


#Region "画点"

    ''' <summary>
    ''' x2 and y2 are accepted but never used; only (x1,y1) is drawn. With bIsBGR the Integer is
    ''' read as a Win32 colour, otherwise as a packed ARGB value. So iColor=&amp;HFF gives red in
    ''' the first case and blue in the second.
    ''' </summary>
    Public Sub DrawPoint(ByRef objPictureBox As System.Windows.Forms.PictureBox, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal iColor As Integer, Optional ByVal bIsBGR As Boolean = True)
        ' On Error Resume Next

        If bIsBGR Then
            ' FromWin32 reads the low three bytes as blue, green, red from high to low.
            ' Color.FromArgb(255, …) then forces full opacity.
            Call DrawPoint(objPictureBox, x1, y1, Color.FromArgb(255, System.Drawing.ColorTranslator.FromWin32(iColor)))
        Else
            ' Color.FromArgb(Integer) reads 0xAARRGGBB, so &HFF would have alpha 0. Wrapping it
            ' again with alpha 255 keeps the RGB but makes it opaque, so the top byte of iColor
            ' never matters.
            Call DrawPoint(objPictureBox, x1, y1, Color.FromArgb(255, Color.FromArgb(iColor)))
        End If
    End Sub


    ''' <summary>
    ''' GDI+ has no single-pixel call. This draws a line only 0.1 long with the pen's default width
    ''' of 1, which puts roughly one pixel at (x1,y1) in iColor.
    ''' </summary>
    Public Sub DrawPoint(ByRef objPictureBox As System.Windows.Forms.PictureBox, ByVal x1 As Integer, ByVal y1 As Integer, ByVal iColor As Color)
        ' On Error Resume Next

        Using objGraphics As Graphics = objPictureBox.CreateGraphics()

            Using objPen As New Pen(iColor)

                ' The end keeps x at x1, so the stub is vertical. y1 + 0.1F is Single arithmetic,
                ' which is why every coordinate is passed as Single here.
                objGraphics.DrawLine(objPen, CSng(x1), CSng(y1), CSng(x1), y1 + 0.1F)
            End Using
        End Using

    End Sub

#End Region


#Region "画线 "

    ''' <summary>
    ''' Converts the Integer colour exactly as the DrawPoint overload does, then draws through the
    ''' Color overload.
    ''' </summary>
    Public Sub DrawLine(ByRef objPictureBox As System.Windows.Forms.PictureBox, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal iColor As Integer, Optional ByVal bIsBGR As Boolean = True)
        ' On Error Resume Next

        If bIsBGR Then
            Call DrawLine(objPictureBox, x1, y1, x2, y2, Color.FromArgb(255, System.Drawing.ColorTranslator.FromWin32(iColor)))
        Else
            Call DrawLine(objPictureBox, x1, y1, x2, y2, Color.FromArgb(255, Color.FromArgb(iColor)))
        End If
    End Sub

    ''' <summary>
    ''' Diagonal lines go to GDI+ unchanged. A purely vertical or horizontal line first has its end
    ''' pulled one pixel back toward the start.
    ''' </summary>
    Public Sub DrawLine(ByRef objPictureBox As System.Windows.Forms.PictureBox, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal iColor As Color)
        ' On Error Resume Next

        Using objGraphics As Graphics = objPictureBox.CreateGraphics()

            Using objPen As New Pen(iColor)

                ' ENVI中画横线竖线很宽
                If x1 = x2 Then

                    ' Vertical case. For example, (10,5)-(10,20) becomes (10,5)-(10,19), and
                    ' (10,20)-(10,5) becomes (10,20)-(10,6). Equal endpoints are left alone, so a
                    ' zero-length line stays zero-length.
                    If y2 > y1 Then
                        y2 -= 1

                    ElseIf y2 < y1 Then
                        y2 += 1

                    End If

                ElseIf y1 = y2 Then

                    ' Horizontal case. For example, (3,8)-(13,8) becomes (3,8)-(12,8). If x1=x2 as
                    ' well, the vertical branch already ran and this one is skipped.
                    If x2 > x1 Then
                        x2 -= 1

                    ElseIf x2 < x1 Then
                        x2 += 1

                    End If
                End If

                ' Only the end coordinate moved. The start is drawn where the caller asked, so
                ' lines sharing a start point still meet there.
                objGraphics.DrawLine(objPen, x1, y1, x2, y2)
            End Using

        End Using

    End Sub

#End Region


#Region "画虚线"

    ''' <summary>
    ''' Has a Color overload only, with no Integer-colour form. It draws the same way as DrawLine,
    ''' including the one-pixel pull-back on vertical and horizontal lines, but with a dotted pen.
    ''' </summary>
    Public Sub DrawDashLine(ByRef objPictureBox As System.Windows.Forms.PictureBox, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal iColor As Color)
        ' On Error Resume Next

        Using objGraphics As Graphics = objPictureBox.CreateGraphics()

            ' The pen's width stays at 1. Only DashStyle changes, so dot spacing follows the GDI+
            ' Dot pattern for a 1-pixel pen.
            Using objPen As New Pen(iColor)
                '  放大时，没有该属性开关，只是一条实心的线
                objPen.DashStyle = DashStyle.Dot

                ' ENVI中画横线竖线很宽
                If x1 = x2 Then

                    ' Same end adjustment as DrawLine: for a vertical line y2 moves one step
                    ' toward y1.
                    If y2 > y1 Then
                        y2 -= 1

                    ElseIf y2 < y1 Then
                        y2 += 1

                    End If

                ElseIf y1 = y2 Then

                    ' Horizontal counterpart: x2 moves one step toward x1. The dots then run from
                    ' x1 to the adjusted x2.
                    If x2 > x1 Then
                        x2 -= 1

                    ElseIf x2 < x1 Then
                        x2 += 1

                    End If
                End If

                objGraphics.DrawLine(objPen, x1, y1, x2, y2)
            End Using

        End Using

    End Sub

#End Region


#Region "画矩形框 "

    ''' <summary>
    ''' Converts the Integer colour to an opaque Color, as the other forwarding overloads do.
    ''' </summary>
    Public Sub DrawRectNoFill(ByRef objPictureBox As System.Windows.Forms.PictureBox, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal iColor As Integer, Optional ByVal bIsBGR As Boolean = True)
        ' On Error Resume Next

        If bIsBGR Then
            Call DrawRectNoFill(objPictureBox, x1, y1, x2, y2, Color.FromArgb(255, System.Drawing.ColorTranslator.FromWin32(iColor)))
        Else
            Call DrawRectNoFill(objPictureBox, x1, y1, x2, y2, Color.FromArgb(255, Color.FromArgb(iColor)))
        End If
    End Sub


    ''' <summary>
    ''' Takes two corners and draws only the outline. Width and height are x2-x1 and y2-y1, so
    ''' (x1,y1) is expected to be the top-left corner and (x2,y2) the bottom-right.
    ''' </summary>
    Public Sub DrawRectNoFill(ByRef objPictureBox As System.Windows.Forms.PictureBox, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal iColor As Color)
        ' On Error Resume Next

        Using objGraphics As Graphics = objPictureBox.CreateGraphics()

            Using objPen As New Pen(iColor)

                ' A GDI+ outline spans width+1 pixels. For example, x1=10 and x2=20 give width 10,
                ' and the frame covers columns 10 through 20, so both given corners are on the
                ' edge.
                objGraphics.DrawRectangle(objPen, x1, y1, x2 - x1, y2 - y1)
            End Using

        End Using
    End Sub


#End Region


#Region "画充满矩形"

    ''' <summary>
    ''' Same colour conversion as the other Integer overloads, then forwards to the Color form.
    ''' </summary>
    Public Sub DrawRectFilled(ByRef objPictureBox As System.Windows.Forms.PictureBox, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal iColor As Integer, Optional ByVal bIsBGR As Boolean = True)
        ' On Error Resume Next

        If bIsBGR Then
            Call DrawRectFilled(objPictureBox, x1, y1, x2, y2, Color.FromArgb(255, System.Drawing.ColorTranslator.FromWin32(iColor)))
        Else
            Call DrawRectFilled(objPictureBox, x1, y1, x2, y2, Color.FromArgb(255, Color.FromArgb(iColor)))
        End If
    End Sub

    ''' <summary>
    ''' Draws the outline and then fills the interior in the same colour, so the solid block reaches
    ''' both corners.
    ''' </summary>
    Public Sub DrawRectFilled(ByRef objPictureBox As System.Windows.Forms.PictureBox, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal iColor As Color)
        ' On Error Resume Next

        Using objGraphics As Graphics = objPictureBox.CreateGraphics()

            Using objPen As New Pen(iColor)

                Using objBrush As New SolidBrush(iColor)
                    ' The outline covers columns x1..x2 inclusive. For example, 10 and 20 give
                    ' columns 10 through 20.
                    objGraphics.DrawRectangle(objPen, x1, y1, x2 - x1, y2 - y1)
                    ' FillRectangle covers only x1..x2-1, which is columns 10 through 19 in the
                    ' same example. Without the outline above, the right and bottom edges would be
                    ' one pixel short.
                    objGraphics.FillRectangle(objBrush, x1, y1, x2 - x1, y2 - y1)
                End Using

            End Using

        End Using

    End Sub

#End Region


#Region "计算字符串大小 "

    ' 均不支持控制符
    ' 宽度不包括最右端空白大小，高度和VB默认的会不一致
    Public Sub StringSize(ByRef objPictureBox As System.Windows.Forms.PictureBox, ByVal s As String, ByRef iWidth As Integer, ByRef iHeight As Integer)
        ' On Error Resume Next

        Dim bIsEmptyString As Boolean = False
        ' Nothing and "" are handled alike: both count as empty.
        If String.IsNullOrEmpty(s) Then
            bIsEmptyString = True
            ' Measures a sample string so the height is a real line height for this font, not
            ' zero.
            s = "Ay"
        End If


        ' Measures with the control's own Graphics, so the result uses that control's resolution.
        Using objGraphics As Graphics = objPictureBox.CreateGraphics()
            ' Uses the same hint as the PrintString methods. Measured widths then match what those
            ' methods render.
            objGraphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit

            ' Builds a new copy of GenericTypographic, which adds none of the usual padding. The
            ' copy is disposed when measuring ends.
            Using objformat As New StringFormat(StringFormat.GenericTypographic)
                ' Uses the control's current Font, so the result follows any later font change on
                ' the control.
                Dim sizeF As Drawing.SizeF = objGraphics.MeasureString(s, objPictureBox.Font, 0, objformat)

                ' CInt rounds to the nearest whole number and takes the even one on halves. So
                ' 12.5 becomes 12, 13.5 becomes 14, and 12.6 becomes 13.
                iWidth = CInt(sizeF.Width)
                iHeight = CInt(sizeF.Height)

                ' For an empty input only the height of the sample remains, and the width is
                ' reported as 0.
                If bIsEmptyString Then
                    iWidth = 0
                End If
            End Using

        End Using
    End Sub


    ''' <summary>
    ''' Same as StringSize, but with a font chosen by iPointSize and bIsBold instead of the
    ''' control's own.
    ''' </summary>
    Public Sub StringSizeFont(ByRef objPictureBox As System.Windows.Forms.PictureBox, ByVal s As String, ByRef iWidth As Integer, ByRef iHeight As Integer, ByVal iPointSize As Single, ByVal bIsBold As Boolean)
        ' On Error Resume Next

        Dim bIsEmptyString As Boolean = False
        If String.IsNullOrEmpty(s) Then
            bIsEmptyString = True
            s = "Ay"
        End If

        Using objGraphics As Graphics = objPictureBox.CreateGraphics()
            objGraphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit

            Using objformat As New StringFormat(StringFormat.GenericTypographic)
                ' 必须清理
                Dim NewFont As Font

                ' A positive iPointSize builds a font from the control's family at that size in
                ' points. Zero or a negative size instead copies the control's font and keeps its
                ' size and unit.
                If iPointSize > 0.0 Then

                    If bIsBold Then
                        ' The last argument is the font's GDI character set byte. Only Bold or
                        ' Regular is set, so italic and underline are never carried over.
                        NewFont = New Drawing.Font(objPictureBox.Font.FontFamily, iPointSize, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    Else
                        NewFont = New Drawing.Font(objPictureBox.Font.FontFamily, iPointSize, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    End If
                Else
                    ' 不 new 的时候放大的时候字体变大文字凌乱
                    If bIsBold Then
                        ' The copy keeps the control font's family, size and unit but replaces its
                        ' whole style. For example, a Bold Italic control font measured with
                        ' bIsBold=False becomes plain Regular.
                        NewFont = New Drawing.Font(objPictureBox.Font, FontStyle.Bold)
                    Else
                        NewFont = New Drawing.Font(objPictureBox.Font, FontStyle.Regular)
                    End If
                End If


                ' Measures with the chosen font. The sample "Ay" stands in for empty input here
                ' too.
                Dim sizeF As Drawing.SizeF = objGraphics.MeasureString(s, NewFont, 0, objformat)

                ' Same half-to-even rounding as StringSize. For example, 30.5 becomes 30.
                iWidth = CInt(sizeF.Width)
                iHeight = CInt(sizeF.Height)

                ' Empty input reports the chosen font's line height with a width of 0.
                If bIsEmptyString Then
                    iWidth = 0
                End If

                ' Only the font built here is disposed. The control's Font is never touched.
                NewFont.Dispose()
            End Using
        End Using
    End Sub


#End Region


#Region "显示字符串 "

    ''' <summary>
    ''' Draws nothing for Nothing or "". Otherwise (iLeft,iTop) is the top-left of the text's layout
    ''' box, and the text uses the control's Font and ForeColor.
    ''' </summary>
    Public Sub PrintString(ByRef objPictureBox As System.Windows.Forms.PictureBox, ByVal s As String, ByVal iLeft As Integer, ByVal iTop As Integer)
        ' On Error Resume Next

        If Not String.IsNullOrEmpty(s) Then
            Using objGraphics As Graphics = objPictureBox.CreateGraphics()
                ' Same hint and format as StringSize, so text drawn here fills the size StringSize
                ' reports.
                objGraphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit

                Using objformat As New StringFormat(StringFormat.GenericTypographic)
                    ' ForeColor is read at each call, so a later change to it affects the next
                    ' string drawn.
                    Using defPen As New SolidBrush(objPictureBox.ForeColor)
                        ' The brush paints the text as a solid fill in the ForeColor.
                        objGraphics.DrawString(s, objPictureBox.Font, defPen, iLeft, iTop, objformat)
                    End Using
                End Using

            End Using
        End If
    End Sub

    ''' <summary>
    ''' Converts the Integer colour, forcing alpha 255, and forwards.
    ''' </summary>
    Public Sub PrintStringColor(ByRef objPictureBox As System.Windows.Forms.PictureBox, ByVal s As String, ByVal iLeft As Integer, ByVal iTop As Integer, ByVal iColor As Integer, Optional ByVal bIsBGR As Boolean = True)
        ' On Error Resume Next

        If bIsBGR Then
            Call PrintStringColor(objPictureBox, s, iLeft, iTop, Color.FromArgb(255, System.Drawing.ColorTranslator.FromWin32(iColor)))
        Else
            Call PrintStringColor(objPictureBox, s, iLeft, iTop, Color.FromArgb(255, Color.FromArgb(iColor)))
        End If
    End Sub

    ''' <summary>
    ''' Same as PrintString, but the brush uses the given colour instead of ForeColor. The control's
    ''' Font is still used.
    ''' </summary>
    Public Sub PrintStringColor(ByRef objPictureBox As System.Windows.Forms.PictureBox, ByVal s As String, ByVal iLeft As Integer, ByVal iTop As Integer, ByVal iColor As Color)
        ' On Error Resume Next

        If Not String.IsNullOrEmpty(s) Then
            Using objGraphics As Graphics = objPictureBox.CreateGraphics()
                ' Keeps the same rendering hint as StringSize for the same reason.
                objGraphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit

                Using objformat As New StringFormat(StringFormat.GenericTypographic)
                    Using colorPen As New SolidBrush(iColor)
                        objGraphics.DrawString(s, objPictureBox.Font, colorPen, iLeft, iTop, objformat)
                    End Using
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Same as PrintString, but picks its font with the StringSizeFont rules. Measuring and
    ''' printing with the same iPointSize and bIsBold then agree.
    ''' </summary>
    Public Sub PrintStringFont(ByRef objPictureBox As System.Windows.Forms.PictureBox, ByVal s As String, ByVal iLeft As Integer, ByVal iTop As Integer, ByVal iPointSize As Single, ByVal bIsBold As Boolean)
        ' On Error Resume Next

        If Not String.IsNullOrEmpty(s) Then
            Using objGraphics As Graphics = objPictureBox.CreateGraphics()
                objGraphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit

                Using objformat As New StringFormat(StringFormat.GenericTypographic)

                    Using defPen As New SolidBrush(objPictureBox.ForeColor)
                        ' 清理
                        Dim NewFont As Font

                        ' A positive size means that many points in the control's font family. Any
                        ' other value keeps the control's size and swaps only the style.
                        If iPointSize > 0.0 Then

                            If bIsBold Then
                                NewFont = New Drawing.Font(objPictureBox.Font.FontFamily, iPointSize, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                            Else
                                NewFont = New Drawing.Font(objPictureBox.Font.FontFamily, iPointSize, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            End If
                        Else

                            If bIsBold Then
                                NewFont = New Drawing.Font(objPictureBox.Font, FontStyle.Bold)
                            Else
                                NewFont = New Drawing.Font(objPictureBox.Font, FontStyle.Regular)
                            End If
                        End If

                        ' Draws with the font built above and the ForeColor brush.
                        objGraphics.DrawString(s, NewFont, defPen, iLeft, iTop, objformat)
                        ' Disposes the temporary font right after drawing. The brush, format and
                        ' Graphics are released by their Using blocks.
                        NewFont.Dispose()
                    End Using
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Converts the Integer colour, forcing alpha 255, and forwards with the font arguments
    ''' unchanged.
    ''' </summary>
    Public Sub PrintStringFontColor(ByRef objPictureBox As System.Windows.Forms.PictureBox, ByVal s As String, ByVal iLeft As Integer, ByVal iTop As Integer, ByVal iPointSize As Single, ByVal bIsBold As Boolean, ByVal iColor As Integer, Optional ByVal bIsBGR As Boolean = True)
        ' On Error Resume Next

        If bIsBGR Then
            Call PrintStringFontColor(objPictureBox, s, iLeft, iTop, iPointSize, bIsBold, Color.FromArgb(255, System.Drawing.ColorTranslator.FromWin32(iColor)))
        Else
            Call PrintStringFontColor(objPictureBox, s, iLeft, iTop, iPointSize, bIsBold, Color.FromArgb(255, Color.FromArgb(iColor)))
        End If
    End Sub

    ''' <summary>
    ''' Combines PrintStringFont's font choice with PrintStringColor's explicit colour. Empty text
    ''' is skipped before any Graphics is created.
    ''' </summary>
    Public Sub PrintStringFontColor(ByRef objPictureBox As System.Windows.Forms.PictureBox, ByVal s As String, ByVal iLeft As Integer, ByVal iTop As Integer, ByVal iPointSize As Single, ByVal bIsBold As Boolean, ByVal iColor As Color)
        ' On Error Resume Next

        If Not String.IsNullOrEmpty(s) Then
            Using objGraphics As Graphics = objPictureBox.CreateGraphics()
                objGraphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit

                Using objformat As New StringFormat(StringFormat.GenericTypographic)

                    Using colorPen As New SolidBrush(iColor)
                        ' 清理
                        Dim NewFont As Font

                        ' Same size rule as the other font-taking methods: above 0.0 means an
                        ' explicit point size.
                        If iPointSize > 0.0 Then

                            If bIsBold Then
                                NewFont = New Drawing.Font(objPictureBox.Font.FontFamily, iPointSize, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                            Else
                                NewFont = New Drawing.Font(objPictureBox.Font.FontFamily, iPointSize, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            End If
                        Else

                            If bIsBold Then
                                NewFont = New Drawing.Font(objPictureBox.Font, FontStyle.Bold)
                            Else
                                NewFont = New Drawing.Font(objPictureBox.Font, FontStyle.Regular)
                            End If
                        End If

                        ' The colour brush and the temporary font meet only here. The font is
                        ' disposed on the next line.
                        objGraphics.DrawString(s, NewFont, colorPen, iLeft, iTop, objformat)
                        NewFont.Dispose()
                    End Using
                End Using

            End Using

        End If

    End Sub

#End Region


#Region "Panel"

    ''' <summary>
    ''' The Panel overloads repeat the PictureBox ones, reading the Panel's client area, colours and
    ''' font instead.
    ''' </summary>
    Public Function ScaleWidth(ByRef objPanel As System.Windows.Forms.Panel) As Integer
        ' On Error Resume Next

        Return objPanel.ClientRectangle.Width
    End Function


    Public Function ScaleHeight(ByRef objPanel As System.Windows.Forms.Panel) As Integer
        ' On Error Resume Next

        Return objPanel.ClientRectangle.Height
    End Function


    ''' <summary>
    ''' Same arithmetic as the PictureBox form. For example, x1=20, client width 500 and
    ''' iScaleWidth=1000 give 10000/1000=10.
    ''' </summary>
    Public Function ScaleByWidth(ByRef objPanel As System.Windows.Forms.Panel, ByVal x1 As Integer, ByVal iScaleWidth As Integer) As Integer
        ' On Error Resume Next

        Return CInt(x1 * objPanel.ClientRectangle.Width / iScaleWidth)
    End Function


    ''' <summary>
    ''' For example, y1=3, client height 5 and iScaleHeight=2 give 7.5, which CInt rounds to 8.
    ''' </summary>
    Public Function ScaleByHeight(ByRef objPanel As System.Windows.Forms.Panel, ByVal y1 As Integer, ByVal iScaleHeight As Integer) As Integer
        ' On Error Resume Next

        Return CInt(y1 * objPanel.ClientRectangle.Height / iScaleHeight)
    End Function


    ''' <summary>
    ''' Fills the Panel's client area with its BackColor. Anything drawn earlier through
    ''' CreateGraphics is lost.
    ''' </summary>
    Public Sub ClearGraphics(ByRef objPanel As System.Windows.Forms.Panel)
        ' On Error Resume Next
        Using objGraphics As Graphics = objPanel.CreateGraphics()
            objGraphics.Clear(objPanel.BackColor)
        End Using
    End Sub


    ''' <summary>
    ''' As with the PictureBox form, x2 and y2 are ignored and only (x1,y1) is drawn.
    ''' </summary>
    Public Sub DrawPoint(ByRef objPanel As System.Windows.Forms.Panel, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal iColor As Integer, Optional ByVal bIsBGR As Boolean = True)
        ' On Error Resume Next

        If bIsBGR Then
            Call DrawPoint(objPanel, x1, y1, Color.FromArgb(255, System.Drawing.ColorTranslator.FromWin32(iColor)))
        Else
            Call DrawPoint(objPanel, x1, y1, Color.FromArgb(255, Color.FromArgb(iColor)))
        End If

    End Sub

    ''' <summary>
    ''' Same 0.1-long stub as the PictureBox DrawPoint, painting about one pixel at (x1,y1).
    ''' </summary>
    Public Sub DrawPoint(ByRef objPanel As System.Windows.Forms.Panel, ByVal x1 As Integer, ByVal y1 As Integer, ByVal iColor As Color)
        ' On Error Resume Next

        Using objGraphics As Graphics = objPanel.CreateGraphics()
            Using objPen As New Pen(iColor)

                objGraphics.DrawLine(objPen, CSng(x1), CSng(y1), CSng(x1), y1 + 0.1F)
            End Using
        End Using
    End Sub


    ''' <summary>
    ''' Converts the colour and forwards to the Color overload below, which checks for a missing
    ''' panel.
    ''' </summary>
    Public Sub DrawLine(ByRef objPanel As System.Windows.Forms.Panel, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal iColor As Integer, Optional ByVal bIsBGR As Boolean = True)
        ' On Error Resume Next

        If bIsBGR Then
            Call DrawLine(objPanel, x1, y1, x2, y2, Color.FromArgb(255, System.Drawing.ColorTranslator.FromWin32(iColor)))
        Else
            Call DrawLine(objPanel, x1, y1, x2, y2, Color.FromArgb(255, Color.FromArgb(iColor)))
        End If

    End Sub

    ''' <summary>
    ''' Among the Panel methods, only this one tests for a missing panel.
    ''' </summary>
    Public Sub DrawLine(ByRef objPanel As System.Windows.Forms.Panel, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal iColor As Color)
        ' On Error Resume Next

        If objPanel Is Nothing Then
            ' With no panel, the method returns without drawing anything.
            Exit Sub
        End If

        Using objGraphics As Graphics = objPanel.CreateGraphics()

            Using objPen As New Pen(iColor)

                ' ENVI中画横线竖线很宽
                If x1 = x2 Then

                    ' Vertical line: y2 moves one toward y1. For example, (0,0)-(0,1) becomes
                    ' (0,0)-(0,0), a zero-length line.
                    If y2 > y1 Then
                        y2 -= 1

                    ElseIf y2 < y1 Then
                        y2 += 1

                    End If

                ElseIf y1 = y2 Then

                    ' Horizontal line: x2 moves one toward x1. For example, (7,4)-(2,4) becomes
                    ' (7,4)-(3,4).
                    If x2 > x1 Then
                        x2 -= 1

                    ElseIf x2 < x1 Then
                        x2 += 1

                    End If
                End If

                ' Diagonal and zero-length lines reach this call with their coordinates unchanged.
                objGraphics.DrawLine(objPen, x1, y1, x2, y2)
            End Using

        End Using

    End Sub


    ''' <summary>
    ''' Dotted Panel line with the same end adjustment as the Panel DrawLine.
    ''' </summary>
    Public Sub DrawDashLine(ByRef objPanel As System.Windows.Forms.Panel, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal iColor As Color)
        ' On Error Resume Next

        Using objGraphics As Graphics = objPanel.CreateGraphics()

            Using objPen As New Pen(iColor)
                ' Dot style on a 1-pixel pen, as in the PictureBox version.
                objPen.DashStyle = DashStyle.Dot

                ' ENVI中画横线竖线很宽
                If x1 = x2 Then

                    If y2 > y1 Then
                        y2 -= 1

                    ElseIf y2 < y1 Then
                        y2 += 1

                    End If

                ElseIf y1 = y2 Then

                    If x2 > x1 Then
                        x2 -= 1

                    ElseIf x2 < x1 Then
                        x2 += 1

                    End If
                End If

                objGraphics.DrawLine(objPen, x1, y1, x2, y2)
            End Using
        End Using

    End Sub


    ''' <summary>
    ''' Converts the Integer colour, forcing alpha 255, and forwards.
    ''' </summary>
    Public Sub DrawRectNoFill(ByRef objPanel As System.Windows.Forms.Panel, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal iColor As Integer, Optional ByVal bIsBGR As Boolean = True)
        ' On Error Resume Next

        If bIsBGR Then
            Call DrawRectNoFill(objPanel, x1, y1, x2, y2, Color.FromArgb(255, System.Drawing.ColorTranslator.FromWin32(iColor)))
        Else
            Call DrawRectNoFill(objPanel, x1, y1, x2, y2, Color.FromArgb(255, Color.FromArgb(iColor)))
        End If
    End Sub


    ''' <summary>
    ''' The outline spans x1..x2 and y1..y2 inclusive. For example, (0,0)-(5,3) frames 6 columns by
    ''' 4 rows.
    ''' </summary>
    Public Sub DrawRectNoFill(ByRef objPanel As System.Windows.Forms.Panel, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal iColor As Color)
        ' On Error Resume Next

        Using objGraphics As Graphics = objPanel.CreateGraphics()

            Using objPen As New Pen(iColor)

                objGraphics.DrawRectangle(objPen, x1, y1, x2 - x1, y2 - y1)
            End Using
        End Using
    End Sub


    ''' <summary>
    ''' Converts the Integer colour, forcing alpha 255, and forwards.
    ''' </summary>
    Public Sub DrawRectFilled(ByRef objPanel As System.Windows.Forms.Panel, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal iColor As Integer, Optional ByVal bIsBGR As Boolean = True)
        ' On Error Resume Next

        If bIsBGR Then
            Call DrawRectFilled(objPanel, x1, y1, x2, y2, Color.FromArgb(255, System.Drawing.ColorTranslator.FromWin32(iColor)))
        Else
            Call DrawRectFilled(objPanel, x1, y1, x2, y2, Color.FromArgb(255, Color.FromArgb(iColor)))
        End If
    End Sub

    ''' <summary>
    ''' The outline adds the right and bottom edges that FillRectangle leaves out. For example,
    ''' (0,0)-(5,3) becomes a solid 6 by 4 block.
    ''' </summary>
    Public Sub DrawRectFilled(ByRef objPanel As System.Windows.Forms.Panel, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal iColor As Color)
        ' On Error Resume Next

        Using objGraphics As Graphics = objPanel.CreateGraphics()

            Using objPen As New Pen(iColor)

                Using objBrush As New SolidBrush(iColor)
                    objGraphics.DrawRectangle(objPen, x1, y1, x2 - x1, y2 - y1)
                    objGraphics.FillRectangle(objBrush, x1, y1, x2 - x1, y2 - y1)
                End Using

            End Using

        End Using

    End Sub


    ' 宽度不包括最右端空白大小，高度和VB默认的会不一致
    Public Sub StringSize(ByRef objPanel As System.Windows.Forms.Panel, ByVal s As String, ByRef iWidth As Integer, ByRef iHeight As Integer)
        ' On Error Resume Next

        Dim bIsEmptyString As Boolean = False

        ' Nothing and "" both fall back to measuring "Ay" for height, and the width is then forced
        ' to 0.
        If String.IsNullOrEmpty(s) Then
            bIsEmptyString = True
            s = "Ay"
        End If


        Using objGraphics As Graphics = objPanel.CreateGraphics()
            ' Uses the same hint as the Panel PrintString methods, so the measured and drawn text
            ' agree.
            objGraphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit

            Using objformat As New StringFormat(StringFormat.GenericTypographic)
                Dim sizeF As Drawing.SizeF = objGraphics.MeasureString(s, objPanel.Font, 0, objformat)

                ' Rounds half to even. For example, 7.5 becomes 8 and 8.5 becomes 8.
                iWidth = CInt(sizeF.Width)
                iHeight = CInt(sizeF.Height)

                If bIsEmptyString Then
                    iWidth = 0
                End If
            End Using

        End Using
    End Sub


    ''' <summary>
    ''' Panel form of StringSizeFont. The font is chosen by the same size and bold rules and
    ''' disposed after measuring.
    ''' </summary>
    Public Sub StringSizeFont(ByRef objPanel As System.Windows.Forms.Panel, ByVal s As String, ByRef iWidth As Integer, ByRef iHeight As Integer, ByVal iPointSize As Single, ByVal bIsBold As Boolean)
        ' On Error Resume Next

        Dim bIsEmptyString As Boolean = False

        If String.IsNullOrEmpty(s) Then
            bIsEmptyString = True
            s = "Ay"
        End If

        Using objGraphics As Graphics = objPanel.CreateGraphics()
            objGraphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit

            Using objformat As New StringFormat(StringFormat.GenericTypographic)
                ' 必须清理
                Dim NewFont As Font

                ' A positive size builds a font at that many points. Otherwise the Panel's font is
                ' copied with only its style replaced.
                If iPointSize > 0.0 Then

                    If bIsBold Then
                        NewFont = New Drawing.Font(objPanel.Font.FontFamily, iPointSize, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    Else
                        NewFont = New Drawing.Font(objPanel.Font.FontFamily, iPointSize, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    End If
                Else
                    ' 不 new 的时候放大的时候字体变大文字凌乱
                    If bIsBold Then
                        NewFont = New Drawing.Font(objPanel.Font, FontStyle.Bold)
                    Else
                        NewFont = New Drawing.Font(objPanel.Font, FontStyle.Regular)
                    End If
                End If


                Dim sizeF As Drawing.SizeF = objGraphics.MeasureString(s, NewFont, 0, objformat)

                iWidth = CInt(sizeF.Width)
                iHeight = CInt(sizeF.Height)

                If bIsEmptyString Then
                    iWidth = 0
                End If

                ' The temporary font is released here. The Panel's Font stays as it was.
                NewFont.Dispose()
            End Using
        End Using
    End Sub


    ''' <summary>
    ''' Skips Nothing and "". Otherwise it draws at (iLeft,iTop) in the Panel's Font and ForeColor.
    ''' </summary>
    Public Sub PrintString(ByRef objPanel As System.Windows.Forms.Panel, ByVal s As String, ByVal iLeft As Integer, ByVal iTop As Integer)
        ' On Error Resume Next

        If Not String.IsNullOrEmpty(s) Then
            Using objGraphics As Graphics = objPanel.CreateGraphics()
                objGraphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit

                Using objformat As New StringFormat(StringFormat.GenericTypographic)
                    Using objPen As New SolidBrush(objPanel.ForeColor)
                        objGraphics.DrawString(s, objPanel.Font, objPen, iLeft, iTop, objformat)
                    End Using
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Converts the Integer colour, forcing alpha 255, and forwards.
    ''' </summary>
    Public Sub PrintStringColor(ByRef objPanel As System.Windows.Forms.Panel, ByVal s As String, ByVal iLeft As Integer, ByVal iTop As Integer, ByVal iColor As Integer, Optional ByVal bIsBGR As Boolean = True)
        ' On Error Resume Next

        If bIsBGR Then
            Call PrintStringColor(objPanel, s, iLeft, iTop, Color.FromArgb(255, System.Drawing.ColorTranslator.FromWin32(iColor)))
        Else
            Call PrintStringColor(objPanel, s, iLeft, iTop, Color.FromArgb(255, Color.FromArgb(iColor)))
        End If
    End Sub

    ''' <summary>
    ''' Draws in the given colour with the Panel's Font. Empty text is skipped.
    ''' </summary>
    Public Sub PrintStringColor(ByRef objPanel As System.Windows.Forms.Panel, ByVal s As String, ByVal iLeft As Integer, ByVal iTop As Integer, ByVal iColor As Color)
        ' On Error Resume Next

        If Not String.IsNullOrEmpty(s) Then
            Using objGraphics As Graphics = objPanel.CreateGraphics()
                objGraphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit

                Using objformat As New StringFormat(StringFormat.GenericTypographic)
                    Using objPen As New SolidBrush(iColor)
                        objGraphics.DrawString(s, objPanel.Font, objPen, iLeft, iTop, objformat)
                    End Using
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Font chosen as in StringSizeFont, drawn in the Panel's ForeColor.
    ''' </summary>
    Public Sub PrintStringFont(ByRef objPanel As System.Windows.Forms.Panel, ByVal s As String, ByVal iLeft As Integer, ByVal iTop As Integer, ByVal iPointSize As Single, ByVal bIsBold As Boolean)
        ' On Error Resume Next

        If Not String.IsNullOrEmpty(s) Then
            Using objGraphics As Graphics = objPanel.CreateGraphics()
                objGraphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit

                Using objformat As New StringFormat(StringFormat.GenericTypographic)

                    Using objPen As New SolidBrush(objPanel.ForeColor)
                        ' 清理
                        Dim NewFont As Font

                        If iPointSize > 0.0 Then

                            If bIsBold Then
                                NewFont = New Drawing.Font(objPanel.Font.FontFamily, iPointSize, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                            Else
                                NewFont = New Drawing.Font(objPanel.Font.FontFamily, iPointSize, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            End If
                        Else

                            If bIsBold Then
                                NewFont = New Drawing.Font(objPanel.Font, FontStyle.Bold)
                            Else
                                NewFont = New Drawing.Font(objPanel.Font, FontStyle.Regular)
                            End If
                        End If

                        objGraphics.DrawString(s, NewFont, objPen, iLeft, iTop, objformat)
                        NewFont.Dispose()
                    End Using
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Converts the Integer colour, forcing alpha 255, and forwards with the font arguments.
    ''' </summary>
    Public Sub PrintStringFontColor(ByRef objPanel As System.Windows.Forms.Panel, ByVal s As String, ByVal iLeft As Integer, ByVal iTop As Integer, ByVal iPointSize As Single, ByVal bIsBold As Boolean, ByVal iColor As Integer, Optional ByVal bIsBGR As Boolean = True)
        ' On Error Resume Next

        If bIsBGR Then
            Call PrintStringFontColor(objPanel, s, iLeft, iTop, iPointSize, bIsBold, Color.FromArgb(255, System.Drawing.ColorTranslator.FromWin32(iColor)))
        Else
            Call PrintStringFontColor(objPanel, s, iLeft, iTop, iPointSize, bIsBold, Color.FromArgb(255, Color.FromArgb(iColor)))
        End If
    End Sub

    ''' <summary>
    ''' Explicit colour plus the size and bold font rules. Nothing is created for empty text.
    ''' </summary>
    Public Sub PrintStringFontColor(ByRef objPanel As System.Windows.Forms.Panel, ByVal s As String, ByVal iLeft As Integer, ByVal iTop As Integer, ByVal iPointSize As Single, ByVal bIsBold As Boolean, ByVal iColor As Color)
        ' On Error Resume Next

        If Not String.IsNullOrEmpty(s) Then
            Using objGraphics As Graphics = objPanel.CreateGraphics()
                objGraphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit

                Using objformat As New StringFormat(StringFormat.GenericTypographic)

                    Using clrPen As New SolidBrush(iColor)
                        ' 清理
                        Dim NewFont As Font

                        If iPointSize > 0.0 Then

                            If bIsBold Then
                                NewFont = New Drawing.Font(objPanel.Font.FontFamily, iPointSize, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                            Else
                                NewFont = New Drawing.Font(objPanel.Font.FontFamily, iPointSize, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            End If
                        Else

                            If bIsBold Then
                                NewFont = New Drawing.Font(objPanel.Font, FontStyle.Bold)
                            Else
                                NewFont = New Drawing.Font(objPanel.Font, FontStyle.Regular)
                            End If
                        End If

                        ' Draws the text; the temporary font is disposed right after, and the
                        ' brush, format and Graphics by their Using blocks.
                        objGraphics.DrawString(s, NewFont, clrPen, iLeft, iTop, objformat)
                        NewFont.Dispose()
                    End Using
                End Using
            End Using
        End If
    End Sub

#End Region

End Class
End Namespace
