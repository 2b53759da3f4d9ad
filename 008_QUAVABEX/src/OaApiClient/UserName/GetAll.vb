' Specializes GenericBase for GetAllRequest and GetAllResult, fixing the controller to "UserName"
' and the action to "GetAll"; the HttpClient goes straight to the base constructor.
Imports System.Net.Http
Imports Newtonsoft.Json
Imports DorvaZa.UserName

Namespace OaApiClient.UserName

  Public Class GetAll
    Inherits GenericBase(Of GetAllRequest, GetAllResult)

    Public Overrides ReadOnly Property UrlController As String
      Get
        Return "UserName"
      End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
      Get
        Return "GetAll"
      End Get
    End Property

    Public Sub New(client As HttpClient)
      MyBase.New(client)
    End Sub

  End Class

End Namespace
