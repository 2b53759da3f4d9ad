' Draws lines straight onto a form's client area and reports that area's width and height. The
' Integer-colour DrawLine turns its value into an opaque Color and hands it to the Color overload.
' That overload opens a new Graphics on the form for each call and shortens horizontal and
' vertical lines by one pixel at their far end. Both DrawLine overloads run under On Error Resume
' Next, so a failed draw is skipped without notice.
Option Strict On
Option Explicit On

Imports System.Drawing
Imports System.Windows.Forms

Namespace QUAVABEX
Public Class AccGDIForm

    Public Function ScaleWidth(ByVal objForm As Form) As Integer
        Return objForm.ClientRectangle.Width
    End Function

    Public Function ScaleHeight(ByVal objForm As Form) As Integer
        Return objForm.ClientRectangle.Height
    End Function

    ''' <summary>
    ''' With bIsBGR the integer is read as a Win32 COLORREF (0x00BBGGRR); otherwise it is read as
    ''' 0xAARRGGBB. In both cases the alpha is then forced to 255, so a value whose top byte is 0
    ''' still draws opaque.
    ''' </summary>
    Public Sub DrawLine(ByVal objForm As Form, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal iColor As Integer, Optional ByVal bIsBGR As Boolean = True)

        On Error Resume Next

        'pcs 26635 Added bIsBGR to DrawLine function

        If bIsBGR Then  'pcs 31885
            'pcs 16869 VB6 color is BGR so it must be converted to RGB before using
            Me.DrawLine(objForm, x1, y1, x2, y2, Color.FromArgb(255, ColorTranslator.FromWin32(iColor)))
        Else
            'pcs 34765
            Me.DrawLine(objForm, x1, y1, x2, y2, Color.FromArgb(255, Color.FromArgb(iColor)))
        End If

    End Sub

    Public Sub DrawLine(ByVal objForm As Form, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal iColor As Color)

        On Error Resume Next

        ' Graphics from CreateGraphics paints on the screen only, so the next repaint of the form
        ' erases these lines.
        Using uGraphics As System.Drawing.Graphics = objForm.CreateGraphics
            Using uPen As New System.Drawing.Pen(iColor)
                ' The far endpoint is pulled back one pixel toward the start: a vertical line from
                ' y=0 to y=5 covers rows 0 through 4. Diagonal and zero-length lines are drawn
                ' unchanged.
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
                uGraphics.DrawLine(uPen, x1, y1, x2, y2)
            End Using
        End Using

    End Sub

End Class
End Namespace
