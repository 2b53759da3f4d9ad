' Declares three CalCat endpoint wrappers that differ only in their request and result types and
' their action name. The POST, the JSON conversion and the error capture all come from
' GenericBase, which joins the base URL, UrlController and UrlAction into the target address.
Imports System.Net.Http
Imports DorvaZa.CalCat

Namespace OaApiClient.CalCat
Public Class Add
    Inherits OaApiClient.GenericBase(Of AddRequest, AddResult)
    Public Sub New(client As HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return OaApiClient.Controllers.CalCat
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            ' Action segment appended after the controller, giving the path CalCat/Add; it has to
            ' match the server's action name exactly.
            Return "Add"
        End Get
    End Property
End Class

Public Class GetItem
    Inherits OaApiClient.GenericBase(Of GetItemRequest, GetItemResult)
    Public Sub New(client As HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return OaApiClient.Controllers.CalCat
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetItem"
        End Get
    End Property
End Class

''' <summary>
''' Same controller as Add and GetItem, so only the action segment and the payload types change.
''' </summary>
Public Class Update
    Inherits OaApiClient.GenericBase(Of UpdateRequest, UpdateResult)
    Public Sub New(client As HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return OaApiClient.Controllers.CalCat
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Update"
        End Get
    End Property

End Class
End Namespace
