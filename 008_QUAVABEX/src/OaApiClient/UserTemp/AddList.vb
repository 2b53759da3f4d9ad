' Specializes GenericBase for AddListRequest and AddListResult, fixing the controller to
' "UserTemp" and the action to "AddList"; the HttpClient goes straight to the base constructor.
Imports System.Net.Http
Imports Newtonsoft.Json
Imports DorvaZa.UserTemp

Namespace OaApiClient.UserTemp

  Public Class AddList
    Inherits GenericBase(Of AddListRequest, AddListResult)

    Public Overrides ReadOnly Property UrlController As String
      Get
        Return "UserTemp"
      End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
      Get
        Return "AddList"
      End Get
    End Property

    Public Sub New(client As HttpClient)
      MyBase.New(client)
    End Sub

  End Class

End Namespace
