' Couples GenericBase with PBViewGetRequest and PBViewGetResult; both overridden properties return
' constants, "Options" and "PBViewGet", and the constructor just passes the HttpClient to the
' base.
Imports System.Net.Http
Imports Newtonsoft.Json
Imports DorvaZa.Options

Namespace OaApiClient.Options

  Public Class PBViewGet
    Inherits GenericBase(Of PBViewGetRequest, PBViewGetResult)

    Public Overrides ReadOnly Property UrlController As String
      Get
        Return "Options"
      End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
      Get
        Return "PBViewGet"
      End Get
    End Property

    Public Sub New(client As HttpClient)
      MyBase.New(client)
    End Sub

  End Class

End Namespace
