' Declares one client class binding AddRequest and AddResult to the controller and action pair
' Log/Add, with its HttpClient passed unchanged to GenericBase.
Imports OaApiClient.Log
Imports DorvaZa.Log

Namespace OaApiClient.Log
Public Class Add
    Inherits GenericBase(Of AddRequest, AddResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "Log"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Add"
        End Get
    End Property

End Class
End Namespace
