' Declares two client classes for the controller string ListLinks, each fixing request and result
' types and an action string for GenericBase and forwarding its HttpClient to the base.
Imports OaApiClient.ListLinks
Imports DorvaZa.ListLinks

Namespace OaApiClient.ListLinks
Public Class Add
    Inherits GenericBase(Of AddRequest, AddResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ListLinks"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Add"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair ListLinks/Delete, and shares the class name Delete with several other namespaces
''' in this client.
''' </summary>
Public Class Delete
    Inherits GenericBase(Of DeleteRequest, DeleteResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ListLinks"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Delete"
        End Get
    End Property

End Class
End Namespace
