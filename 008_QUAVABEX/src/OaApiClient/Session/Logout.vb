' Binds GenericBase to LogoutRequest and LogoutResult; every read of UrlController and UrlAction
' yields "Session" and "Logout", and the constructor merely passes the HttpClient upward.
Imports System.Net.Http
Imports Newtonsoft.Json
Imports DorvaZa.Session

Namespace OaApiClient.Session

  Public Class Logout
    Inherits GenericBase(Of LogoutRequest, LogoutResult)

    Public Overrides ReadOnly Property UrlController As String
      Get
        Return "Session"
      End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
      Get
        Return "Logout"
      End Get
    End Property

    Public Sub New(client As HttpClient)
      MyBase.New(client)
    End Sub

  End Class

End Namespace
