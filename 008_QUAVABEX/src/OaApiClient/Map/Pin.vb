' Specializes GenericBase for PinRequest and PinResult, fixing the controller to "Map" and the
' action to "Pin"; the HttpClient goes straight to the base constructor.
Imports System.Net.Http
Imports Newtonsoft.Json
Imports DorvaZa.Map

Namespace OaApiClient.Map

  Public Class Pin
    Inherits GenericBase(Of PinRequest, PinResult)

    Public Overrides ReadOnly Property UrlController As String
      Get
        Return "Map"
      End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
      Get
        Return "Pin"
      End Get
    End Property

    Public Sub New(client As HttpClient)
      MyBase.New(client)
    End Sub

  End Class

End Namespace
