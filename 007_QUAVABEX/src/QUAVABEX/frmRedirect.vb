Namespace QUAVABEX
''' <summary>
''' Password and login-recovery changes are made on the account website. Each of these dialogs
''' says what the page is for and opens it in the browser. The calendar and the phone book use the
''' same four dialogs.
''' </summary>
Public MustInherit Class frmRedirect

    Protected Const mcAccountUrl As String = "https://app.vendor.example/MyAccount/Review"
    Protected Const mcLoginUrl As String = "https://app.vendor.example"

    ''' <summary>
    ''' The page cmdGo opens; each dialog sets its own.
    ''' </summary>
    Protected msUrl As String = ""

    Private Sub cmdGo_Click(sender As Object, e As EventArgs) Handles cmdGo.Click
        Call New clsShellExec3().ShellExecuteOpen2(msUrl)
        DialogResult = DialogResult.OK
        Hide()
    End Sub
End Class
End Namespace
