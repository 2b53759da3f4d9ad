' Specializes GenericBase for SimpleRequest and SimpleResult; UrlController and UrlAction return
' the literals "PBSearch" and "Simple", and the constructor forwards the HttpClient to the base
' unchanged.
Imports System.Net.Http
Imports Newtonsoft.Json
Imports DorvaZa.PBSearch

Namespace OaApiClient.PBSearch

  Public Class Simple
    Inherits GenericBase(Of SimpleRequest, SimpleResult)

    Public Overrides ReadOnly Property UrlController As String
      Get
        Return "PBSearch"
      End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
      Get
        Return "Simple"
      End Get
    End Property

    Public Sub New(client As HttpClient)
      MyBase.New(client)
    End Sub

  End Class

End Namespace
