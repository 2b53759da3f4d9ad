' Pairs GenericBase with GetItemRequest and GetItemResult, reporting the fixed controller
' "PrintDef" and action "GetItem"; beyond that, construction only passes the HttpClient to the
' base class.
Imports System.Net.Http
Imports Newtonsoft.Json
Imports DorvaZa.PrintDef

Namespace OaApiClient.PrintDef

  Public Class GetItem
    Inherits GenericBase(Of GetItemRequest, GetItemResult)

    Public Overrides ReadOnly Property UrlController As String
      Get
        Return "PrintDef"
      End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
      Get
        Return "GetItem"
      End Get
    End Property

    Public Sub New(client As HttpClient)
      MyBase.New(client)
    End Sub

  End Class

End Namespace
