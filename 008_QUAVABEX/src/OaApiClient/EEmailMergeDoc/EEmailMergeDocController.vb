Namespace OaApiClient.EEmailMergeDoc
''' <summary>
''' Clients for the EEmailMergeDoc controller: each posts its request to EEmailMergeDoc/<action>.
''' </summary>
Public Class GetConsole
    Inherits GenericBase(Of DorvaZa.EEmailMergeDoc.GetConsoleRequest, DorvaZa.EEmailMergeDoc.GetConsoleResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EEmailMergeDoc"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetConsole"
        End Get
    End Property
End Class
End Namespace
