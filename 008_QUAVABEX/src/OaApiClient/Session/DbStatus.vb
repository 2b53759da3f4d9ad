' Binds GenericBase to DbStatusRequest and DbStatusResult; every read of UrlController and
' UrlAction yields "Session" and "DbStatus", and the constructor merely passes the HttpClient
' upward.
Imports System.Net.Http
Imports Newtonsoft.Json
Imports DorvaZa.Session

Namespace OaApiClient.Session

  Public Class DbStatus
    Inherits GenericBase(Of DbStatusRequest, DbStatusResult)

    Public Overrides ReadOnly Property UrlController As String
      Get
        Return "Session"
      End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
      Get
        Return "DbStatus"
      End Get
    End Property

    Public Sub New(client As HttpClient)
      MyBase.New(client)
    End Sub

  End Class

End Namespace
