' Wraps System.Drawing calls so a caller can clear a surface, draw points, solid and dotted lines,
' outlined and filled rectangles, and measure or draw text on a Graphics it passes in. Each method
' that takes an Integer color converts it to an opaque Color and forwards to its overload that
' takes a Color. The Integer is read as a Win32 BGR value by default, or as ARGB when bIsBGR is
' False. Every method creates its own pens, brushes, fonts and string formats and disposes them
' before returning. Every method also runs under On Error Resume Next, so a failing drawing call
' is skipped without raising anything to the caller.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Namespace QUAVABEX
Public Class AccGDIGraphics

    Public Sub ClearGraphics(ByRef g As Drawing.Graphics, c As System.Drawing.Color)
        ' Any error raised by Clear is swallowed here, and the caller gets no sign that the
        ' surface was left as it was.
        On Error Resume Next

        g.Clear(c)

    End Sub

    Public Sub DrawPoint(ByRef g As Drawing.Graphics, x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer, iColor As Integer, Optional bIsBGR As Boolean = True)
        On Error Resume Next

        ' With bIsBGR True the Integer is read through ColorTranslator.FromWin32 as a Win32 color
        ' with red in the low byte; otherwise it is read as ARGB. Either way FromArgb(255, ...)
        ' forces full opacity, so an alpha byte in iColor never makes the drawing translucent.
        If bIsBGR Then
            DrawPoint(g, x1, y1, System.Drawing.Color.FromArgb(255, System.Drawing.ColorTranslator.FromWin32(iColor)))
        Else
            DrawPoint(g, x1, y1, System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iColor)))
        End If

    End Sub
    Public Sub DrawPoint(ByRef g As Drawing.Graphics, x1 As Integer, y1 As Integer, iColor As System.Drawing.Color)
        On Error Resume Next

        ' Graphics has no method for a single pixel, so a line one tenth of a pixel long is drawn
        ' downward from (x1, y1). The Single end coordinate selects the floating-point DrawLine
        ' overload, and the 1-pixel pen renders it as one dot.
        Dim o As New System.Drawing.Pen(iColor)
        g.DrawLine(o, x1, y1, x1, y1 + 0.1F)
        ' Pens hold GDI+ resources, so each one is disposed as soon as it has been used rather
        ' than left for finalization.
        o.Dispose()
        o = Nothing

    End Sub

    Public Sub DrawLine(ByRef g As Drawing.Graphics, x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer, iColor As Integer, Optional bIsBGR As Boolean = True)
        On Error Resume Next

        ' Same Integer-to-Color conversion as in DrawPoint: BGR by default, ARGB otherwise, with
        ' alpha forced to 255.
        If bIsBGR Then
            DrawLine(g, x1, y1, x2, y2, System.Drawing.Color.FromArgb(255, System.Drawing.ColorTranslator.FromWin32(iColor)))
        Else
            DrawLine(g, x1, y1, x2, y2, System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iColor)))
        End If

    End Sub
    Public Sub DrawLine(ByRef g As Drawing.Graphics, x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer, iColor As System.Drawing.Color)
        On Error Resume Next

        Dim o As New System.Drawing.Pen(iColor)

        ' For a purely vertical or horizontal line, the end point is pulled one pixel back toward
        ' the start so the final pixel is not drawn. For example, (10,5)-(20,5) is drawn as
        ' (10,5)-(19,5), and (3,9)-(3,2) as (3,9)-(3,3). Diagonal lines and zero-length lines keep
        ' both given ends.
        If x1 = x2 Then
            If y2 > y1 Then
                y2 = y2 - 1
            ElseIf y2 < y1 Then
                y2 = y2 + 1
            End If
        ElseIf y1 = y2 Then
            If x2 > x1 Then
                x2 = x2 - 1
            ElseIf x2 < x1 Then
                x2 = x2 + 1
            End If
        End If

        g.DrawLine(o, x1, y1, x2, y2)

        o.Dispose()
        o = Nothing
    End Sub

    Public Sub DrawDashLine(ByRef g As Drawing.Graphics, x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer, iColor As System.Drawing.Color)
        On Error Resume Next

        Dim o As New System.Drawing.Pen(iColor)

        ' The Dot style makes the line dotted. The end-point trimming below is the same as in
        ' DrawLine, so a dotted line and a solid line over the same coordinates cover the same
        ' span.
        o.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot

        If x1 = x2 Then
            If y2 > y1 Then
                y2 = y2 - 1
            ElseIf y2 < y1 Then
                y2 = y2 + 1
            End If
        ElseIf y1 = y2 Then
            If x2 > x1 Then
                x2 = x2 - 1
            ElseIf x2 < x1 Then
                x2 = x2 + 1
            End If
        End If

        g.DrawLine(o, x1, y1, x2, y2)

        o.Dispose()
        o = Nothing
    End Sub

    Public Sub DrawRectNoFill(ByRef g As Drawing.Graphics, x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer, iColor As Integer, Optional bIsBGR As Boolean = True)
        On Error Resume Next

        ' Same Integer-to-Color conversion as in DrawPoint.
        If bIsBGR Then
            DrawRectNoFill(g, x1, y1, x2, y2, System.Drawing.Color.FromArgb(255, System.Drawing.ColorTranslator.FromWin32(iColor)))
        Else
            DrawRectNoFill(g, x1, y1, x2, y2, System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iColor)))
        End If

    End Sub
    Public Sub DrawRectNoFill(ByRef g As Drawing.Graphics, x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer, iColor As System.Drawing.Color)
        On Error Resume Next

        Dim o As New System.Drawing.Pen(iColor)
        ' The two points are opposite corners, turned into a width and height by subtraction:
        ' (10,20)-(60,45) gives a 50 by 25 rectangle. The corners are not reordered, so when x2 <
        ' x1 or y2 < y1 the size passed on is negative.
        g.DrawRectangle(o, x1, y1, x2 - x1, y2 - y1)
        o.Dispose()
        o = Nothing

    End Sub

    Public Sub DrawRectFilled(ByRef g As Drawing.Graphics, x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer, iColor As Integer, Optional bIsBGR As Boolean = True)
        On Error Resume Next

        ' Same Integer-to-Color conversion as in DrawPoint.
        If bIsBGR Then
            DrawRectFilled(g, x1, y1, x2, y2, System.Drawing.Color.FromArgb(255, System.Drawing.ColorTranslator.FromWin32(iColor)))
        Else
            DrawRectFilled(g, x1, y1, x2, y2, System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iColor)))
        End If

    End Sub
    Public Sub DrawRectFilled(ByRef g As Drawing.Graphics, x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer, iColor As System.Drawing.Color)
        On Error Resume Next

        Dim o As New System.Drawing.Pen(iColor)
        Dim b As New System.Drawing.SolidBrush(iColor)

        ' The outline is drawn first and the fill second, in one color. The fill covers the
        ' interior, while the outline pen also reaches the right and bottom edges at x2 and y2, so
        ' together they cover the full area that DrawRectNoFill outlines.
        g.DrawRectangle(o, x1, y1, x2 - x1, y2 - y1)
        g.FillRectangle(b, x1, y1, x2 - x1, y2 - y1)
        b.Dispose()
        b = Nothing
        o.Dispose()
        o = Nothing
    End Sub

    Public Sub StringSize(ByRef g As Drawing.Graphics, ByRef pFont As System.Drawing.Font, s As String, ByRef iWidth As Integer, ByRef iHeight As Integer)
        On Error Resume Next

        ' A null or empty string is measured as "Ay", which has a tall capital and a descender, so
        ' the height returned is a full line height; afterwards the width is forced to zero.
        Dim bIsEmpty As Boolean = False
        If String.IsNullOrEmpty(s) Then
            bIsEmpty = True
            s = "Ay"
        End If

        ' GenericTypographic leaves out the padding the default StringFormat adds around text. The
        ' drawing methods below use the same format, so measured and drawn text agree.
        Dim o As New System.Drawing.StringFormat(System.Drawing.StringFormat.GenericTypographic)

        Dim sz As System.Drawing.SizeF

        ' A layout width of 0 puts no wrapping limit on the text. The Single sizes are stored into
        ' Integer ByRef arguments, which under Option Strict Off rounds to the nearest whole
        ' number (37.6 becomes 38, and halves go to the even number).
        sz = g.MeasureString(s, pFont, 0, o)
        iWidth = sz.Width
        iHeight = sz.Height
        If bIsEmpty Then iWidth = 0

        o.Dispose()
        o = Nothing

    End Sub

    Public Sub StringSizeFont(ByRef g As Drawing.Graphics, ByRef pFont As System.Drawing.Font, s As String, ByRef iWidth As Integer, ByRef iHeight As Integer, iPointSize As Single, bIsBold As Boolean)
        On Error Resume Next

        Dim bIsEmpty As Boolean = False
        If String.IsNullOrEmpty(s) Then
            bIsEmpty = True
            s = "Ay"
        End If

        Dim o As New System.Drawing.StringFormat(System.Drawing.StringFormat.GenericTypographic)
        Dim p As System.Drawing.Font

        ' A positive iPointSize builds a new font from pFont's family at that size in points. Zero
        ' or less keeps pFont's size and only changes the style. In both cases bIsBold chooses
        ' Bold or Regular, so any italic or underline on pFont is dropped.
        If iPointSize > 0 Then
            If bIsBold Then
                p = New System.Drawing.Font(pFont.FontFamily, iPointSize, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Else
                p = New System.Drawing.Font(pFont.FontFamily, iPointSize, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            End If
        Else
            If bIsBold Then
                p = New System.Drawing.Font(pFont, System.Drawing.FontStyle.Bold)
            Else
                p = New System.Drawing.Font(pFont, System.Drawing.FontStyle.Regular)
            End If
        End If

        Dim sz As System.Drawing.SizeF
        sz = g.MeasureString(s, p, 0, o)
        iWidth = sz.Width
        iHeight = sz.Height
        If bIsEmpty Then iWidth = 0

        ' Only the temporary font built above is disposed; pFont stays with the caller.
        p.Dispose()
        p = Nothing
        o.Dispose()
        o = Nothing

    End Sub

    Public Sub PrintString(ByRef g As Drawing.Graphics, ByRef objPictureBox As System.Windows.Forms.PictureBox, s As String, iLeft As Integer, iTop As Integer)
        On Error Resume Next

        ' Empty or null text returns before any GDI+ object is created.
        If String.IsNullOrEmpty(s) Then Exit Sub

        Dim o As New System.Drawing.StringFormat(System.Drawing.StringFormat.GenericTypographic)
        ' The brush paints the text in the picture box's ForeColor.
        Dim p As New System.Drawing.SolidBrush(objPictureBox.ForeColor)
        ' The text uses the picture box's Font and is placed with its top-left at (iLeft, iTop) in
        ' g's coordinates, which need not belong to that picture box.
        g.DrawString(s, objPictureBox.Font, p, iLeft, iTop, o)
        p.Dispose()
        p = Nothing
        o.Dispose()
        o = Nothing

    End Sub
    Public Sub PrintStringColor(ByRef g As Drawing.Graphics, ByRef objPictureBox As System.Windows.Forms.PictureBox, s As String, iLeft As Integer, iTop As Integer, iColor As Integer, Optional bIsBGR As Boolean = True)
        On Error Resume Next

        If bIsBGR Then
            ' Same Integer-to-Color conversion as in DrawPoint.
            PrintStringColor(g, objPictureBox, s, iLeft, iTop, System.Drawing.Color.FromArgb(255, System.Drawing.ColorTranslator.FromWin32(iColor)))
        Else
            PrintStringColor(g, objPictureBox, s, iLeft, iTop, System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iColor)))
        End If

    End Sub
    Public Sub PrintStringColor(ByRef g As Drawing.Graphics, ByRef objPictureBox As System.Windows.Forms.PictureBox, s As String, iLeft As Integer, iTop As Integer, iColor As System.Drawing.Color)
        On Error Resume Next

        If String.IsNullOrEmpty(s) Then Exit Sub

        Dim o As New System.Drawing.StringFormat(System.Drawing.StringFormat.GenericTypographic)
        Dim p As New System.Drawing.SolidBrush(iColor)
        g.DrawString(s, objPictureBox.Font, p, iLeft, iTop, o)
        p.Dispose()
        p = Nothing
        o.Dispose()
        o = Nothing

    End Sub

    Public Sub PrintStringFont(ByRef g As Drawing.Graphics, ByRef objPictureBox As System.Windows.Forms.PictureBox, s As String, iLeft As Integer, iTop As Integer, iPointSize As Single, bIsBold As Boolean)
        On Error Resume Next

        If String.IsNullOrEmpty(s) Then Exit Sub

        Dim o As New System.Drawing.StringFormat(System.Drawing.StringFormat.GenericTypographic)
        ' The color comes from the picture box's ForeColor. The font is derived from its Font by
        ' the same size and bold rules as StringSizeFont.
        Dim p As New System.Drawing.SolidBrush(objPictureBox.ForeColor)

        Dim f As System.Drawing.Font
        If iPointSize > 0 Then
            If bIsBold Then
                f = New System.Drawing.Font(objPictureBox.Font.FontFamily, iPointSize, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Else
                f = New System.Drawing.Font(objPictureBox.Font.FontFamily, iPointSize, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            End If
        Else
            If bIsBold Then
                f = New System.Drawing.Font(objPictureBox.Font, System.Drawing.FontStyle.Bold)
            Else
                f = New System.Drawing.Font(objPictureBox.Font, System.Drawing.FontStyle.Regular)
            End If
        End If
        g.DrawString(s, f, p, iLeft, iTop, o)
        ' The derived font is disposed, and objPictureBox.Font itself is left untouched.
        f.Dispose()
        f = Nothing
        p.Dispose()
        p = Nothing
        o.Dispose()
        o = Nothing

    End Sub
    Public Sub PrintStringFontColor(ByRef g As Drawing.Graphics, ByRef pFont As System.Drawing.Font, s As String, iLeft As Integer, iTop As Integer, iPointSize As Single, bIsBold As Boolean, iColor As Integer, Optional bIsBGR As Boolean = True)
        On Error Resume Next

        If bIsBGR Then
            PrintStringFontColor(g, pFont, s, iLeft, iTop, iPointSize, bIsBold, System.Drawing.Color.FromArgb(255, System.Drawing.ColorTranslator.FromWin32(iColor)))
        Else
            PrintStringFontColor(g, pFont, s, iLeft, iTop, iPointSize, bIsBold, System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iColor)))
        End If

    End Sub
    Public Sub PrintStringFontColor(ByRef g As Drawing.Graphics, ByRef pFont As System.Drawing.Font, s As String, iLeft As Integer, iTop As Integer, iPointSize As Single, bIsBold As Boolean, iColor As System.Drawing.Color)
        On Error Resume Next

        ' This version takes its font from pFont instead of a picture box and draws in iColor.
        ' Size and weight follow the same rules as StringSizeFont.
        If String.IsNullOrEmpty(s) Then Exit Sub

        Dim o As New System.Drawing.StringFormat(System.Drawing.StringFormat.GenericTypographic)
        Dim p As New System.Drawing.SolidBrush(iColor)

        Dim f As System.Drawing.Font
        If iPointSize > 0 Then
            If bIsBold Then
                f = New System.Drawing.Font(pFont.FontFamily, iPointSize, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Else
                f = New System.Drawing.Font(pFont.FontFamily, iPointSize, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            End If
        Else
            If bIsBold Then
                f = New System.Drawing.Font(pFont, System.Drawing.FontStyle.Bold)
            Else
                f = New System.Drawing.Font(pFont, System.Drawing.FontStyle.Regular)
            End If
        End If
        g.DrawString(s, f, p, iLeft, iTop, o)
        f.Dispose()
        f = Nothing
        p.Dispose()
        p = Nothing
        o.Dispose()
        o = Nothing

    End Sub

End Class
End Namespace
