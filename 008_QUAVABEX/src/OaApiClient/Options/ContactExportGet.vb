' Binds GenericBase to ContactExportGetRequest and ContactExportGetResult with the fixed
' controller "Options" and action "ContactExportGet"; the given HttpClient is forwarded to the
' base constructor and nothing else.
Imports System.Net.Http
Imports Newtonsoft.Json
Imports DorvaZa.Options

Namespace OaApiClient.Options

  Public Class ContactExportGet
    Inherits GenericBase(Of ContactExportGetRequest, ContactExportGetResult)

    Public Overrides ReadOnly Property UrlController As String
      Get
        Return "Options"
      End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
      Get
        Return "ContactExportGet"
      End Get
    End Property

    Public Sub New(client As HttpClient)
      MyBase.New(client)
    End Sub

  End Class

End Namespace
