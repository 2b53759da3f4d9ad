' Specializes GenericBase for SearchContactRefRequest and SearchContactRefResult; UrlController
' and UrlAction return the literals "PBSearch" and "SearchContactRef", and the constructor
' forwards the HttpClient to the base unchanged.
Imports System.Net.Http
Imports Newtonsoft.Json
Imports DorvaZa.PBSearch

Namespace OaApiClient.PBSearch

  Public Class SearchContactRef
    Inherits GenericBase(Of SearchContactRefRequest, SearchContactRefResult)

    Public Overrides ReadOnly Property UrlController As String
      Get
        Return "PBSearch"
      End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
      Get
        Return "SearchContactRef"
      End Get
    End Property

    Public Sub New(client As HttpClient)
      MyBase.New(client)
    End Sub

  End Class

End Namespace
