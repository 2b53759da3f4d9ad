Namespace QUAVABEX
Public Class frmRedirectLoginRecovery

    Public Sub New()
        InitializeComponent()
        ' The account page, shared with the password change and startup reminder.
        msUrl = mcAccountUrl
    End Sub
End Class
End Namespace
