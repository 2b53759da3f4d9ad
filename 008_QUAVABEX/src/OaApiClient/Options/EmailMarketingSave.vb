' Specializes GenericBase for EmailMarketingSaveRequest and EmailMarketingSaveResult, always
' reporting controller "Options" and action "EmailMarketingSave"; construction only forwards the
' supplied HttpClient to the base class unchanged.
Imports System.Net.Http
Imports Newtonsoft.Json
Imports DorvaZa.Options

Namespace OaApiClient.Options

  Public Class EmailMarketingSave
    Inherits GenericBase(Of EmailMarketingSaveRequest, EmailMarketingSaveResult)

    Public Overrides ReadOnly Property UrlController As String
      Get
        Return "Options"
      End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
      Get
        Return "EmailMarketingSave"
      End Get
    End Property

    Public Sub New(client As HttpClient)
      MyBase.New(client)
    End Sub

  End Class

End Namespace
