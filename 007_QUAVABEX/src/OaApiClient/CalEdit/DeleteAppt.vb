' Wraps the CalEdit/DeleteAppt endpoint, inheriting all posting and result handling from
' GenericBase.
Imports System.Net.Http
Imports DorvaZa.CalEdit

Namespace OaApiClient.CalEdit
Public Class DeleteAppt
    Inherits OaApiClient.GenericBase(Of DeleteApptRequest, DeleteApptResult)
    Public Sub New(client As HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return OaApiClient.Controllers.CalEdit
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "DeleteAppt"
        End Get
    End Property
End Class
End Namespace
