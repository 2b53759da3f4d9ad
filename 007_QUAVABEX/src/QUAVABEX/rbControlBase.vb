' Base user control offering immediate drawing and text helpers. Each helper opens its own
' Graphics from CreateGraphics, draws once and disposes every GDI+ object it made, so the output
' is not redrawn by the control's own painting. Integer-colour overloads convert to a Color and
' pass it to the Color overloads, which do the work. Text helpers measure and print with a
' typographic string format and ClearType grid fitting, so measured sizes and drawn text agree.
' mySetFontTo replaces the control's Font when a new size or weight is asked for. Every helper
' uses On Error Resume Next, so failures are skipped silently.
Imports System.Drawing
Imports System.Drawing.Text

Namespace QUAVABEX
Public Class rbControlBase
	Inherits UserControl

	Public Sub New()
        MyBase.New()
	End Sub

#Region "Graphic drawing functions"

	'Clear graphics
	Protected Sub ClearGraphics()
        ' Fills the whole client area with BackColor, wiping anything drawn by the other helpers.
        On Error Resume Next

        Using g As Graphics = CreateGraphics()
            g.Clear(BackColor)
        End Using
	End Sub

	'---Point
	Protected Sub DrawPoint(x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer, iColor As Integer, Optional bIsBGR As Boolean = True)
        ' With bIsBGR the integer is read as a Win32 COLORREF, with red in the low byte; otherwise
        ' it is read as ARGB. Alpha is forced to 255 either way. For the value 255, the first
        ' reading gives red and the second gives opaque blue.
        On Error Resume Next

        If bIsBGR Then
            DrawPoint(x1, y1, Color.FromArgb(255, ColorTranslator.FromWin32(iColor)))
        Else
            DrawPoint(x1, y1, Color.FromArgb(255, Color.FromArgb(iColor)))
        End If
	End Sub
	Protected Sub DrawPoint(x1 As Integer, y1 As Integer, iColor As Color)
        On Error Resume Next

        Using g As Graphics = CreateGraphics()
            Using pen1 As Pen = New Pen(iColor) 'Make pen
                ' A line one tenth of a pixel long draws a single pixel, since Graphics has no
                ' point primitive.
                g.DrawLine(pen1, CSng(x1), CSng(y1), CSng(x1), y1 + 0.1F)
            End Using
        End Using
	End Sub

	'---Line
	Protected Sub DrawLine(x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer, iColor As Integer, Optional bIsBGR As Boolean = True)
        ' Uses the same colour conversion as DrawPoint.
        On Error Resume Next

        If bIsBGR Then
            DrawLine(x1, y1, x2, y2, Color.FromArgb(255, ColorTranslator.FromWin32(iColor)))
        Else
            DrawLine(x1, y1, x2, y2, Color.FromArgb(255, Color.FromArgb(iColor)))
        End If
	End Sub

	Protected Sub DrawLine(x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer, iColor As Color)
        On Error Resume Next

        Using g As Graphics = CreateGraphics()
            Using pen1 As Pen = New Pen(iColor)

                'Temporary solution to make the prev code work - start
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
                'end.

                g.DrawLine(pen1, x1, y1, x2, y2)
            End Using
        End Using
	End Sub

	'---Rectangle outline
	Protected Sub DrawRectNoFill(x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer, iColor As Integer, Optional bIsBGR As Boolean = True)
        On Error Resume Next

        If bIsBGR Then
            DrawRectNoFill(x1, y1, x2, y2, Color.FromArgb(255, ColorTranslator.FromWin32(iColor)))
        Else
            DrawRectNoFill(x1, y1, x2, y2, Color.FromArgb(255, Color.FromArgb(iColor)))
        End If
	End Sub

	Protected Sub DrawRectNoFill(x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer, iColor As Color)
        On Error Resume Next

        Using g As Graphics = CreateGraphics()
            Using pen1 As Pen = New Pen(iColor)
                ' Width and height are the coordinate differences, and a GDI+ outline reaches one
                ' pixel past them, so (0,0,10,5) covers x 0 to 10 and y 0 to 5.
                g.DrawRectangle(pen1, x1, y1, x2 - x1, y2 - y1)
            End Using
        End Using
	End Sub

	'---Rectangle solid
	Protected Sub DrawRectFilled(x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer, iColor As Integer, Optional bIsBGR As Boolean = True)
        On Error Resume Next

        If bIsBGR Then
            DrawRectFilled(x1, y1, x2, y2, Color.FromArgb(255, ColorTranslator.FromWin32(iColor)))
        Else
            DrawRectFilled(x1, y1, x2, y2, Color.FromArgb(255, Color.FromArgb(iColor)))
        End If
	End Sub

	Protected Sub DrawRectFilled(x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer, iColor As Color)
        On Error Resume Next

        Using g As Graphics = CreateGraphics()
            Using pen1 As Pen = New Pen(iColor)
                Using myBrush As New SolidBrush(iColor)

                    ' The outline adds the right and bottom edges that FillRectangle leaves out,
                    ' so the filled area matches DrawRectNoFill's extent.
                    g.DrawRectangle(pen1, x1, y1, x2 - x1, y2 - y1)

                    g.FillRectangle(myBrush, x1, y1, x2 - x1, y2 - y1)
                End Using
            End Using
        End Using
	End Sub

#End Region

#Region "Text printing functions"

	''' <summary>
	''' Gives the pixel size of s in the control's Font. An empty or Nothing s is measured as "Ay",
	''' so the height is that of a line with both ascender and descender, and the width is then set
	''' to 0. CInt rounds each size to the nearest integer.
	''' </summary>
	Protected Sub StringSize(s As String, ByRef iWidth As Integer, ByRef iHeight As Integer)
        On Error Resume Next

        Dim bEmptyString As Boolean = False

        If String.IsNullOrEmpty(s) Then
            bEmptyString = True
            s = "Ay"
        End If

        Using g As Graphics = Me.CreateGraphics()
            g.TextRenderingHint = TextRenderingHint.ClearTypeGridFit

            Using sf As StringFormat = New StringFormat(StringFormat.GenericTypographic)
                ' The typographic format drops the padding that default measuring adds, so the
                ' result fits the text PrintString draws.
                Dim stringRect As SizeF = g.MeasureString(s, Font, 0, sf)
                iWidth = CInt(stringRect.Width)
                iHeight = CInt(stringRect.Height)

                If bEmptyString Then
                    iWidth = 0
                End If
            End Using
        End Using
	End Sub

	''' <summary>
	''' Like StringSize, but measures with a temporary font. A positive iPointSize sets the size in
	''' points, zero or less keeps the control's size, and bIsBold picks bold or regular. The font
	''' is disposed after measuring.
	''' </summary>
	Protected Sub StringSizeFont(s As String, ByRef iWidth As Integer, ByRef iHeight As Integer, iPointSize As Single, bIsBold As Boolean)
        On Error Resume Next

        Dim bEmptyString As Boolean = False

        If String.IsNullOrEmpty(s) Then
            bEmptyString = True
            s = "Ay"
        End If

        Using g As Graphics = Me.CreateGraphics()
            g.TextRenderingHint = TextRenderingHint.ClearTypeGridFit

            Using sf As StringFormat = New StringFormat(StringFormat.GenericTypographic)
                Dim f As Font
                If iPointSize > 0 Then
                    If bIsBold Then
                        f = New Font(Font.FontFamily, iPointSize, FontStyle.Bold, GraphicsUnit.Point, 0)
                    Else
                        f = New Font(Font.FontFamily, iPointSize, FontStyle.Regular, GraphicsUnit.Point, 0)
                    End If
                Else
                    If bIsBold Then
                        f = New Font(Font, FontStyle.Bold)
                    Else
                        f = New Font(Font, FontStyle.Regular)
                    End If
                End If

                Dim stringRect As SizeF = g.MeasureString(s, f, 0, sf)
                iWidth = CInt(stringRect.Width)
                iHeight = CInt(stringRect.Height)

                If bEmptyString Then
                    iWidth = 0
                End If

                f.Dispose()
            End Using
        End Using
	End Sub

	'Print string
	Protected Sub PrintString(s As String, iLeft As Integer, iTop As Integer)
        On Error Resume Next

        ' Empty text draws nothing; otherwise the string is drawn with its top-left at (iLeft,
        ' iTop) in ForeColor.
        If String.IsNullOrEmpty(s) Then
            Return
        End If

        Using g As Graphics = CreateGraphics()
            g.TextRenderingHint = TextRenderingHint.ClearTypeGridFit

            Using sf As StringFormat = New StringFormat(StringFormat.GenericTypographic)
                Using pena As New SolidBrush(ForeColor)
                    g.DrawString(s, Font, pena, CType(iLeft, Single), CType(iTop, Single), sf)
                End Using
            End Using
        End Using
	End Sub

	''' <summary>
	''' Builds a throwaway font with the same size rule as StringSizeFont, so a measured string and
	''' its printed form use matching metrics.
	''' </summary>
	Protected Sub PrintStringFont(s As String, iLeft As Integer, iTop As Integer, iPointSize As Single, bIsBold As Boolean)
        On Error Resume Next

        If String.IsNullOrEmpty(s) Then
            Return
        End If

        Using g As Graphics = CreateGraphics()
            g.TextRenderingHint = TextRenderingHint.ClearTypeGridFit

            Using sf As StringFormat = New StringFormat(StringFormat.GenericTypographic)
                Using pena As New SolidBrush(ForeColor)
                    Dim f As Font
                    If iPointSize > 0 Then
                        If bIsBold Then
                            f = New Font(Font.FontFamily, iPointSize, FontStyle.Bold, GraphicsUnit.Point, 0)
                        Else
                            f = New Font(Font.FontFamily, iPointSize, FontStyle.Regular, GraphicsUnit.Point, 0)
                        End If
                    Else
                        If bIsBold Then
                            f = New Font(Font, FontStyle.Bold)
                        Else
                            f = New Font(Font, FontStyle.Regular)
                        End If
                    End If

                    g.DrawString(s, f, pena, CType(iLeft, Single), CType(iTop, Single), sf)

                    f.Dispose()
                End Using
            End Using
        End Using
	End Sub

	'Print string with color
	Protected Sub PrintStringColor(s As String, iLeft As Integer, iTop As Integer, iColor As Integer, Optional bIsBGR As Boolean = True)
        ' Uses the same colour conversion as DrawPoint, then draws with the given colour instead
        ' of ForeColor.
        On Error Resume Next

        If bIsBGR Then
            PrintStringColor(s, iLeft, iTop, Color.FromArgb(255, ColorTranslator.FromWin32(iColor)))
        Else
            PrintStringColor(s, iLeft, iTop, Color.FromArgb(255, Color.FromArgb(iColor)))
        End If
	End Sub

	Protected Sub PrintStringColor(s As String, iLeft As Integer, iTop As Integer, iColor As Color)
        On Error Resume Next

        If String.IsNullOrEmpty(s) Then
            Return
        End If

        Using g As Graphics = CreateGraphics()
            g.TextRenderingHint = TextRenderingHint.ClearTypeGridFit

            Using sf As StringFormat = New StringFormat(StringFormat.GenericTypographic)
                Using pena As New SolidBrush(iColor)

                    g.DrawString(s, Font, pena, CType(iLeft, Single), CType(iTop, Single), sf)
                End Using
            End Using
        End Using
	End Sub

	''' <summary>
	''' Combines the font rule of PrintStringFont with an explicit colour, converted as in
	''' DrawPoint.
	''' </summary>
	Protected Sub PrintStringFontColor(s As String, iLeft As Integer, iTop As Integer, iPointSize As Single, bIsBold As Boolean, iColor As Integer, Optional bIsBGR As Boolean = True)
        On Error Resume Next

        If bIsBGR Then
            PrintStringFontColor(s, iLeft, iTop, iPointSize, bIsBold, Color.FromArgb(255, ColorTranslator.FromWin32(iColor)))
        Else
            PrintStringFontColor(s, iLeft, iTop, iPointSize, bIsBold, Color.FromArgb(255, Color.FromArgb(iColor)))
        End If
	End Sub

	Protected Sub PrintStringFontColor(s As String, iLeft As Integer, iTop As Integer, iPointSize As Single, bIsBold As Boolean, iColor As Color)
        On Error Resume Next

        If String.IsNullOrEmpty(s) Then
            Return
        End If

        Using g As Graphics = CreateGraphics()
            g.TextRenderingHint = TextRenderingHint.ClearTypeGridFit

            Using sf As StringFormat = New StringFormat(StringFormat.GenericTypographic)
                Using pena As New SolidBrush(iColor)
                    Dim f As Font
                    If iPointSize > 0 Then
                        If bIsBold Then
                            f = New Font(Font.FontFamily, iPointSize, FontStyle.Bold, GraphicsUnit.Point, 0)
                        Else
                            f = New Font(Font.FontFamily, iPointSize, FontStyle.Regular, GraphicsUnit.Point, 0)
                        End If
                    Else
                        If bIsBold Then
                            f = New Font(Font, FontStyle.Bold)
                        Else
                            f = New Font(Font, FontStyle.Regular)
                        End If
                    End If

                    g.DrawString(s, f, pena, CType(iLeft, Single), CType(iTop, Single), sf)

                    f.Dispose()
                End Using
            End Using
        End Using
	End Sub

#End Region

#Region "Other"

	''' <summary>
	''' Replaces the control's Font only when needed and reports whether it did. Sizes of 4 points
	''' or less are ignored and the current size kept, so only the weight can change then. For a
	''' regular 8.25 pt font, (12, False) makes it 12 pt regular and returns True, (3, True) keeps
	''' 8.25 pt and turns it bold, and (8.25, False) changes nothing and returns False.
	''' </summary>
	Protected Function mySetFontTo(iPointSize As Single, bIsBold As Boolean) As Boolean
        On Error Resume Next

        Dim bNeedUpdate As Boolean = False

        ' A size that matches or is ignored falls through to the weight test; a differing size
        ' above 4 already forces an update.
        If iPointSize > 4 AndAlso Not (Font.Size = iPointSize) Then
            bNeedUpdate = True
        ElseIf Not (Font.Bold = bIsBold) Then
            bNeedUpdate = True
        End If

        If bNeedUpdate Then
            Dim fNewSize As Single = If(iPointSize > 4, iPointSize, Font.SizeInPoints)
            If bIsBold Then
                ' The new font keeps only the family, size and weight; other styles such as italic
                ' or underline are dropped.
                Font = New Font(Font.FontFamily, fNewSize, FontStyle.Bold, GraphicsUnit.Point, 0)
            Else
                Font = New Font(Font.FontFamily, fNewSize, FontStyle.Regular, GraphicsUnit.Point, 0)
            End If
        End If

        Return bNeedUpdate
	End Function

#End Region

End Class
End Namespace
