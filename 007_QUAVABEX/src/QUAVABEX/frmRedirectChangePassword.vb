Namespace QUAVABEX
''' <summary>
''' Sends the user to the account page for the password change.
''' </summary>
Public Class frmRedirectChangePassword

    Public Sub New()
        InitializeComponent()
        ' The same account page opens from the login-recovery dialogs.
        msUrl = mcAccountUrl
    End Sub
End Class
End Namespace
