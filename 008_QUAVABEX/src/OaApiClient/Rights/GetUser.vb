' Closes GenericBase over GetUserRequest and GetUserResult, with controller "Rights" and action
' "GetUser" returned as constants; the constructor simply hands the HttpClient to the base class.
Imports System.Net.Http
Imports Newtonsoft.Json
Imports DorvaZa.Rights

Namespace OaApiClient.Rights

  Public Class GetUser
    Inherits GenericBase(Of GetUserRequest, GetUserResult)

    Public Overrides ReadOnly Property UrlController As String
      Get
        Return "Rights"
      End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
      Get
        Return "GetUser"
      End Get
    End Property

    Public Sub New(client As HttpClient)
      MyBase.New(client)
    End Sub

  End Class

End Namespace
