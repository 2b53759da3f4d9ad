' Returns a form's client-area width and height, the interior inside its borders and title bar.
Imports System.Windows.Forms

Namespace QUAVABEX

Public Class AccGDIForm

    Public Function ScaleWidth(objForm As Form) As Integer
        Return objForm.ClientRectangle.Width
    End Function

    Public Function ScaleHeight(objForm As Form) As Integer
        Return objForm.ClientRectangle.Height
    End Function

End Class
End Namespace
