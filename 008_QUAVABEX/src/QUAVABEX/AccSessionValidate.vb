Namespace QUAVABEX
''' <summary>
''' Holds the account and session status flags for a session. CheckStatus fills them from the
''' session service. Until CheckStatus succeeds, every flag is false and ShutoffUtcDate is the UTC
''' time at construction.
''' </summary>
Public Class AccSessionValidate

    Public Sub New(sSessionID As String,
                   sAccountID As String,
                   sUserID As String)
        msSessionID = sSessionID
        msAccountID = sAccountID
        msUserID = sUserID
    End Sub

    Private msErrorDescription As String = ""
    Private msSessionID As String
    Private msAccountID As String
    Private msUserID As String

    Private mbIsAccountInactive As Boolean = False
    Private mbIsValidSession As Boolean = False
    Private mbIsShutoffPending As Boolean = False
    Private mdShutoffUtcDate As Date = Date.UtcNow
    Private mbShutoffAlertUser As Boolean = False

#Region " IsAccountInactive, mIsValidSession, mIsShutoffPending, mdShutoffUtcDate "

    Friend ReadOnly Property ErrorDescription As String
        Get
            Return msErrorDescription
        End Get
    End Property

    Friend Property IsAccountInactive As Boolean
        Get
            Return mbIsAccountInactive
        End Get
        Set(value As Boolean)
            mbIsAccountInactive = value
        End Set
    End Property

    Friend Property IsValidSession As Boolean
        Get
            Return mbIsValidSession
        End Get
        Set(value As Boolean)
            mbIsValidSession = value
        End Set
    End Property

    Friend Property IsShutoffPending As Boolean
        Get
            Return mbIsShutoffPending
        End Get
        Set(value As Boolean)
            mbIsShutoffPending = value
        End Set
    End Property

    Friend Property ShutoffUtcDate As Date
        Get
            Return mdShutoffUtcDate
        End Get
        Set(value As Date)
            mdShutoffUtcDate = value
        End Set
    End Property

    Friend Property ShutoffAlertUser As Boolean
        Get
            Return mbShutoffAlertUser
        End Get
        Set(value As Boolean)
            mbShutoffAlertUser = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Copies all five status values from the service result. If the result is null it returns -101
    ''' and leaves the earlier values; an exception stores its message and returns -100.
    ''' </summary>
    Public Function CheckStatus() As Integer

        Dim iReturn As Integer
        Dim sErrorDescription As String = ""
        Try
            Dim status As DorvaZa.Session.AccountStatusResult =
                ApiSession.AccountStatus(sErrorDescription)
            If status Is Nothing Then
                iReturn = -101
            Else
                Me.mbIsAccountInactive = status.IsAccountInactive
                Me.mbIsValidSession = status.IsValidSession
                Me.mbIsShutoffPending = status.IsShutoffPending
                Me.mdShutoffUtcDate = status.ShutoffUtcDate
                Me.mbShutoffAlertUser = status.AlertUserOfShutoffPending
            End If
        Catch ex As Exception
            Me.msErrorDescription = ex.Message
            iReturn = -100
        End Try

        Return iReturn

    End Function

End Class
End Namespace
