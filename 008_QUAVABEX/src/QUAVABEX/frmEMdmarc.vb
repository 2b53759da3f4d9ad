' Dialog whose Go button opens a help page with the system's default handler, while Close only
' dismisses the form.
Namespace QUAVABEX
Public Class frmEMdmarc
    Private Sub frmEMdmarc_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = My.Resources.ico101
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnGo_Click(sender As Object, e As EventArgs) Handles btnGo.Click
        Try
            ' The empty Catch makes any failure to launch the page end silently.
            System.Diagnostics.Process.Start("https://support.example/topic/byname?name=dmarcpolicy")
        Catch
        End Try
    End Sub

End Class
End Namespace
