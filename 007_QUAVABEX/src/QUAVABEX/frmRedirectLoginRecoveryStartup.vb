Namespace QUAVABEX
Public Class frmRedirectLoginRecoveryStartup

    ''' <summary>
    ''' True when the login recovery of this user is already set up and confirmed, so the reminder
    ''' need not be shown.
    ''' </summary>
    Public Property IsAlreadyConfirmed As Boolean
    Public Property ErrorDescription As String = ""

    Public Sub New()
        InitializeComponent()
        msUrl = mcAccountUrl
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
