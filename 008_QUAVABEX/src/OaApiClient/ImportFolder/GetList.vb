' Declares a single client class that binds GetListRequest and GetListResult to the controller and
' action pair ImportFolder/GetList, passing its HttpClient unchanged to GenericBase.
Imports OaApiClient.ImportFolder
Imports DorvaZa.ImportFolder

Namespace OaApiClient.ImportFolder
Public Class GetList
    Inherits GenericBase(Of GetListRequest, GetListResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ImportFolder"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetList"
        End Get
    End Property

End Class
End Namespace
