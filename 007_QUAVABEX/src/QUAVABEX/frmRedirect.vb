Namespace QUAVABEX
''' <summary>
''' Password and login-recovery changes are made on the account website. Each of these dialogs
''' says what the page is for and opens it in the browser. The calendar and the phone book use the
''' same four dialogs.
''' </summary>
Public MustInherit Class frmRedirectBase
    Inherits System.Windows.Forms.Form

    Protected Const mcAccountUrl As String = "https://app.vendor.example/MyAccount/Review"
    Protected Const mcLoginUrl As String = "https://app.vendor.example"

    Protected ReadOnly lblMessage As New Label
    Protected ReadOnly cmdGo As New Button
    Protected ReadOnly cmdClose As New Button
    Private ReadOnly msUrl As String

    Protected Sub New(ByVal sTitle As String, ByVal sMessage As String, ByVal sUrl As String)
        MyBase.New()
        msUrl = sUrl
        Text = sTitle
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(420, 150)
        Font = New Font("Segoe UI", 9.75!)

        lblMessage.SetBounds(12, 12, 396, 84)
        lblMessage.Text = sMessage
        cmdGo.SetBounds(188, 108, 130, 30)
        cmdGo.Text = "&Go to Website"
        cmdClose.SetBounds(324, 108, 84, 30)
        cmdClose.Text = "&Close"
        cmdClose.DialogResult = DialogResult.Cancel
        Controls.AddRange(New Control() {lblMessage, cmdGo, cmdClose})
        AcceptButton = cmdGo
        CancelButton = cmdClose
        AddHandler cmdGo.Click, AddressOf cmdGo_Click
    End Sub

    Private Sub cmdGo_Click(sender As Object, e As EventArgs)
        Try
            Process.Start(msUrl)
        Catch
        End Try
        DialogResult = DialogResult.OK
        Hide()
    End Sub
End Class

Public Class frmRedirectChangePassword
    Inherits frmRedirectBase
    Public Sub New()
        MyBase.New("Change Password",
                   "Your password is changed on the account website." & Environment.NewLine & Environment.NewLine &
                   "Log in there and open My Account to choose a new password.", mcAccountUrl)
    End Sub
End Class

Public Class frmRedirectForgotPassword
    Inherits frmRedirectBase
    Public Sub New()
        MyBase.New("Forgot Password",
                   "A forgotten password is reset on the account website." & Environment.NewLine & Environment.NewLine &
                   "Use the login recovery there to get back into your account.", mcLoginUrl)
    End Sub
End Class

Public Class frmRedirectLoginRecovery
    Inherits frmRedirectBase
    Public Sub New()
        MyBase.New("Login Recovery Setup",
                   "Login recovery lets you reset a forgotten password by e-mail or phone." & Environment.NewLine & Environment.NewLine &
                   "It is set up on the account website under My Account.", mcAccountUrl)
    End Sub
End Class

Public Class frmRedirectLoginRecoveryStartup
    Inherits frmRedirectBase

    ''' <summary>
    ''' True when the login recovery of this user is already set up and confirmed, so the reminder
    ''' need not be shown.
    ''' </summary>
    Public Property IsAlreadyConfirmed As Boolean
    Public Property ErrorDescription As String = ""

    Public Sub New()
        MyBase.New("Login Recovery",
                   "Your login recovery is not set up yet." & Environment.NewLine & Environment.NewLine &
                   "With it you can reset a forgotten password yourself. Would you like to set it up on the account website now?", mcAccountUrl)
    End Sub

    ''' <summary>
    ''' Asks the server for the recovery state. Returns 0, or -1 with ErrorDescription set when the
    ''' state could not be read.
    ''' </summary>
    Public Function SetupForm() As Integer
        Dim sError As String = ""
        Dim uStatus As DorvaZa.Session.RecoveryStatusResult = ApiSession.RecoveryStatus(sError)
        If uStatus Is Nothing Then
            ErrorDescription = sError
            Return -1
        End If
        IsAlreadyConfirmed = uStatus.IsEnabled AndAlso uStatus.IsConfirmed
        Return 0
    End Function
End Class
End Namespace
