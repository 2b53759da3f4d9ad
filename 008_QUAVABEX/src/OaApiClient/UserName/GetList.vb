' Specializes GenericBase for GetListRequest and GetListResult, fixing the controller to
' "UserName" and the action to "GetList"; the HttpClient goes straight to the base constructor.
Imports System.Net.Http
Imports Newtonsoft.Json
Imports DorvaZa.UserName

Namespace OaApiClient.UserName

  Public Class GetList
    Inherits GenericBase(Of GetListRequest, GetListResult)

    Public Overrides ReadOnly Property UrlController As String
      Get
        Return "UserName"
      End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
      Get
        Return "GetList"
      End Get
    End Property

    Public Sub New(client As HttpClient)
      MyBase.New(client)
    End Sub

  End Class

End Namespace
