' Specializes GenericBase for DesktopMailToRequest and DesktopMailToResult, always reporting
' controller "Options" and action "DesktopMailTo"; construction only forwards the supplied
' HttpClient to the base class.
Imports System.Net.Http
Imports Newtonsoft.Json
Imports DorvaZa.Options

Namespace OaApiClient.Options

  Public Class DesktopMailTo
    Inherits GenericBase(Of DesktopMailToRequest, DesktopMailToResult)

    Public Overrides ReadOnly Property UrlController As String
      Get
        Return "Options"
      End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
      Get
        Return "DesktopMailTo"
      End Get
    End Property

    Public Sub New(client As HttpClient)
      MyBase.New(client)
    End Sub

  End Class

End Namespace
