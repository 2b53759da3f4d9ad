Namespace OaApiClient.EEditor
''' <summary>
''' Clients for the EEditor controller: each posts its request to EEditor/<action>.
''' </summary>
Public Class CreateToken
    Inherits GenericBase(Of DorvaZa.EEditor.CreateTokenRequest, DorvaZa.EEditor.CreateTokenResult)

    ''' <summary>
    ''' The client is handed to GenericBase unchanged. CreateToken has no token field, so nothing in
    ''' this class retains what a call returns.
    ''' </summary>
    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EEditor"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            ' This constant action name is the only thing, apart from the DorvaZa types, that
            ' separates this class from CloseToken and CleanupToken.
            Return "CreateToken"
        End Get
    End Property
End Class
''' <summary>
''' CloseToken and CleanupToken are independent classes with their own request types. Nothing in
''' this file links them to CreateToken or enforces an order of calls.
''' </summary>
Public Class CloseToken
    Inherits GenericBase(Of DorvaZa.EEditor.CloseTokenRequest, DorvaZa.EEditor.CloseTokenResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EEditor"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "CloseToken"
        End Get
    End Property
End Class
''' <summary>
''' CleanupToken has the same shape as the other two: a forwarding constructor and two constant
''' overrides.
''' </summary>
Public Class CleanupToken
    Inherits GenericBase(Of DorvaZa.EEditor.CleanupTokenRequest, DorvaZa.EEditor.CleanupTokenResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EEditor"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "CleanupToken"
        End Get
    End Property
End Class
End Namespace
