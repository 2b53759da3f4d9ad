Public Class frmCSFileProperties
    Public Function SetupForm() As Integer
        ' SetupForm returns 0 on success or -111 if anything throws, and the exception text ends
        ' up in ErrorDescription.
        Dim RetVal As Integer = 0
        Dim ExecptionDetails As String = ""

        Try
            Me.ErrorDescription = ""
            ' Resetting here means a form reused after an earlier save reports False until Save is
            ' clicked again.
            Me.Saved = False

            Me.Icon = My.Resources.ico101

            ' A value that is Nothing or only whitespace becomes "" so the Trim calls below cannot
            ' throw on Nothing.
            If String.IsNullOrWhiteSpace(Me.Author) Then
                Me.Author = ""
            End If
            If String.IsNullOrWhiteSpace(Me.Copyright) Then
                Me.Copyright = ""
            End If
            If String.IsNullOrWhiteSpace(Me.URL) Then
                Me.URL = ""
            End If
            If String.IsNullOrWhiteSpace(Me.Email) Then
                Me.Email = ""
            End If
            If String.IsNullOrWhiteSpace(Me.Version) Then
                Me.Version = ""
            End If
            If String.IsNullOrWhiteSpace(Me.ReleaseDate) Then
                Me.ReleaseDate = ""
            End If
            If String.IsNullOrWhiteSpace(Me.Password) Then
                Me.Password = ""
            End If

            Me.txtAuthor.Text = Me.Author.Trim()
            Me.txtCopyright.Text = Me.Copyright.Trim()
            Me.txtURL.Text = Me.URL.Trim()
            Me.txtEmail.Text = Me.Email.Trim()
            Me.txtVersion.Text = Me.Version.Trim()
            Me.txtReleaseDate.Text = Me.ReleaseDate.Trim()
            Me.txtPassword.Text = Me.Password.Trim()

        Catch ex As Exception
            RetVal = -111 : ExecptionDetails = ex.ToString()

        Finally
            ' The message is built only on failure, so ErrorDescription stays empty when setup
            ' succeeds.
            If RetVal <> 0 Then Me.ErrorDescription = "Unable to setup the form: " & ExecptionDetails
        End Try

        Return RetVal
    End Function

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Saved = False
        Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            ' Values are trimmed on the way back as well, so " 1.0 " is stored as "1.0".
            Me.Author = Me.txtAuthor.Text.Trim()
            Me.Copyright = Me.txtCopyright.Text.Trim()
            Me.URL = Me.txtURL.Text.Trim()
            Me.Email = Me.txtEmail.Text.Trim()
            Me.Version = Me.txtVersion.Text.Trim()
            Me.ReleaseDate = Me.txtReleaseDate.Text.Trim()
            Me.Password = Me.txtPassword.Text.Trim()

            ' Saved turns True only after all seven properties are copied, so a caller that sees
            ' True gets the edited values.
            Me.Saved = True
            Me.Close()

        Catch ex As Exception
        End Try
    End Sub

    Public Property ErrorDescription As String
    Public Property Saved As Boolean

    Public Property Author As String
    Public Property Copyright As String
    Public Property URL As String
    Public Property Email As String
    Public Property Version As String
    Public Property ReleaseDate As String
    Public Property Password As String
End Class
