' Pairs GenericBase with GetListRequest and GetListResult, reporting the fixed controller
' "PrintDef" and action "GetList"; beyond that, construction only passes the HttpClient to the
' base class.
Imports System.Net.Http
Imports Newtonsoft.Json
Imports DorvaZa.PrintDef

Namespace OaApiClient.PrintDef

  Public Class GetList
    Inherits GenericBase(Of GetListRequest, GetListResult)

    Public Overrides ReadOnly Property UrlController As String
      Get
        Return "PrintDef"
      End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
      Get
        Return "GetList"
      End Get
    End Property

    Public Sub New(client As HttpClient)
      MyBase.New(client)
    End Sub

  End Class

End Namespace
