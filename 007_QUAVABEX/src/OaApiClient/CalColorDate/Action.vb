' Wraps two CalColorDate endpoints as GenericBase subclasses; callers construct one with a shared
' HttpClient, call DoAction or DoActionAsync, then read ResultObject or HttpError from the
' instance.
Imports System.Net.Http
Imports DorvaZa.CalColorDate
Imports OaApiClient

Namespace OaApiClient.CalColorDate
Public Class ColorDateList
    Inherits GenericBase(Of ColorDateListRequest, ColorDateListResult)
    Public Sub New(client As HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return Controllers.CalColorDate
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            ' Produces the path CalColorDate/ColorDateList under the base URL.
            Return "ColorDateList"
        End Get
    End Property
End Class

Public Class UpdateLinks
    Inherits GenericBase(Of UpdateLinksRequest, UpdateLinksResult)
    Public Sub New(client As HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return Controllers.CalColorDate
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            ' Produces the path CalColorDate/UpdateLinks; a typo here would only surface as an
            ' HTTP failure code at run time.
            Return "UpdateLinks"
        End Get
    End Property
End Class
End Namespace
