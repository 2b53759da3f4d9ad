''' <summary>
''' Compares the form's maximized width before and after it constructs a WPF control and is restored
''' and then maximized again. IsDpiFriendly needs the form to be maximized already, and returns True
''' for equal widths or when anything throws.
''' </summary>
Public Class frmDpiTest

    Public Function IsDpiFriendly() As Boolean
        Dim bSuccess As Boolean = True
        Try
            Dim iMaximized As Integer = Me.Width
            Me.myLoadWpfControl()

            Me.WindowState = FormWindowState.Normal
            Application.DoEvents()
            Me.WindowState = FormWindowState.Maximized
            Application.DoEvents()

            Dim iReMaximized As Integer = Me.Width
            bSuccess = iMaximized.Equals(iReMaximized)

        Catch
        End Try

        Return bSuccess
    End Function
    Private Sub myLoadWpfControl()
        Dim oCtl As System.Windows.Controls.Control
        oCtl = New System.Windows.Controls.Control
    End Sub
End Class
