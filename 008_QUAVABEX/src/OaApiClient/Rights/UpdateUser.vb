' Closes GenericBase over UpdateUserRequest and UpdateUserResult, with controller "Rights" and
' action "UpdateUser" returned as constants; the constructor simply hands the HttpClient to the
' base class.
Imports System.Net.Http
Imports Newtonsoft.Json
Imports DorvaZa.Rights

Namespace OaApiClient.Rights

  Public Class UpdateUser
    Inherits GenericBase(Of UpdateUserRequest, UpdateUserResult)

    Public Overrides ReadOnly Property UrlController As String
      Get
        Return "Rights"
      End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
      Get
        Return "UpdateUser"
      End Get
    End Property

    Public Sub New(client As HttpClient)
      MyBase.New(client)
    End Sub

  End Class

End Namespace
