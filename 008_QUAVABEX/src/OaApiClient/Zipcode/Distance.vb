' Specializes GenericBase for DistanceRequest and DistanceResult, fixing the controller to
' "Zipcode" and the action to "Distance"; the HttpClient goes straight to the base constructor.
Imports System.Net.Http
Imports Newtonsoft.Json
Imports DorvaZa.Zipcode

Namespace OaApiClient.Zipcode

  Public Class Distance
    Inherits GenericBase(Of DistanceRequest, DistanceResult)

    Public Overrides ReadOnly Property UrlController As String
      Get
        Return "Zipcode"
      End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
      Get
        Return "Distance"
      End Get
    End Property

    Public Sub New(client As HttpClient)
      MyBase.New(client)
    End Sub

  End Class

End Namespace
