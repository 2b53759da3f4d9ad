' Pairs GenericBase with LogSentEmailRequest and LogSentEmailResult, reporting the fixed
' controller "Pipeline" and action "LogSentEmail"; beyond that, construction only passes the
' HttpClient to the base class.
Imports System.Net.Http
Imports Newtonsoft.Json
Imports DorvaZa.Pipeline

Namespace OaApiClient.Pipeline

  Public Class LogSentEmail
    Inherits GenericBase(Of LogSentEmailRequest, LogSentEmailResult)

    Public Overrides ReadOnly Property UrlController As String
      Get
        Return "Pipeline"
      End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
      Get
        Return "LogSentEmail"
      End Get
    End Property

    Public Sub New(client As HttpClient)
      MyBase.New(client)
    End Sub

  End Class

End Namespace
