' Binds GenericBase to DirectionsRequest and DirectionsResult and supplies the constant controller
' "Map" and action "Directions"; the constructor only hands its HttpClient to the base class.
Imports System.Net.Http
Imports Newtonsoft.Json
Imports DorvaZa.Map

Namespace OaApiClient.Map

  Public Class Directions
    Inherits GenericBase(Of DirectionsRequest, DirectionsResult)

    Public Overrides ReadOnly Property UrlController As String
      Get
        Return "Map"
      End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
      Get
        Return "Directions"
      End Get
    End Property

    Public Sub New(client As HttpClient)
      MyBase.New(client)
    End Sub

  End Class

End Namespace
