''' <summary>
''' Asks for a script file's password before the editor opens it. Password holds what was typed
''' after OK, and stays blank after Cancel or closing the window, which the editor takes as cancel.
''' </summary>
Public Class frmPassword
    Public Sub SetupForm()
        Try
            Me.Icon = My.Resources.ico101
            Me.Password = ""
            Me.txtPassword.Text = ""
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Trimmed as the properties form trims the password it stores.
        Me.Password = Me.txtPassword.Text.Trim()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Password = ""
        Me.Close()
    End Sub

    Public Property Password As String
End Class
