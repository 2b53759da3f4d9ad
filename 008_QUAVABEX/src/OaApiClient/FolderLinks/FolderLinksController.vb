' Declares four client classes for the controller string FolderLinks, each giving GenericBase its
' own request and result types and a constant action string. Constructors forward the HttpClient
' to the base unchanged, and no class adds fields.
Imports OaApiClient.FolderLinks
Imports DorvaZa.FolderLinks

Namespace OaApiClient.FolderLinks
''' <summary>
''' This Add is distinct from the Add classes in DataSheet, FieldPanel, ImportFormat, ListLinks and
''' Log, and only the namespace selects it.
''' </summary>
Public Class Add
    Inherits GenericBase(Of AddRequest, AddResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "FolderLinks"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Add"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair FolderLinks/MyPBAdd. MyPBDelete below shares the controller with separate types.
''' </summary>
Public Class MyPBAdd
    Inherits GenericBase(Of MyPBAddRequest, MyPBAddResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "FolderLinks"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "MyPBAdd"
        End Get
    End Property

End Class
Public Class MyPBDelete
    Inherits GenericBase(Of MyPBDeleteRequest, MyPBDeleteResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "FolderLinks"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "MyPBDelete"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair FolderLinks/Delete, which differs from MyPBDelete in both action string and type
''' arguments.
''' </summary>
Public Class Delete
    Inherits GenericBase(Of DeleteRequest, DeleteResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "FolderLinks"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Delete"
        End Get
    End Property

End Class
End Namespace
