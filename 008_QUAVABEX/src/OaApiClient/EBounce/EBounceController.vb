Namespace OaApiClient.EBounce
''' <summary>
''' Clients for the EBounce controller: each posts its request to EBounce/<action>.
''' </summary>
Public Class GetList
    Inherits GenericBase(Of DorvaZa.EBounce.GetListRequest, DorvaZa.EBounce.GetListResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EBounce"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetList"
        End Get
    End Property
End Class
End Namespace
