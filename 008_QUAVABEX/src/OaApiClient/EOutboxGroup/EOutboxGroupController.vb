Namespace OaApiClient.EOutboxGroup
''' <summary>
''' Clients for the EOutboxGroup controller: each posts its request to EOutboxGroup/<action>.
''' </summary>
Public Class GetConsole
    Inherits GenericBase(Of DorvaZa.EOutboxGroup.GetConsoleRequest, DorvaZa.EOutboxGroup.GetConsoleResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EOutboxGroup"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetConsole"
        End Get
    End Property
End Class
End Namespace
