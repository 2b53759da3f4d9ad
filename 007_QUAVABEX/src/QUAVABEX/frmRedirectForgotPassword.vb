Namespace QUAVABEX
Public Class frmRedirectForgotPassword

    Public Sub New()
        InitializeComponent()
        ' This dialog opens the login page, not the account page.
        msUrl = mcLoginUrl
    End Sub
End Class
End Namespace
