' Declares nine client classes under the controller string Lists, each fixing request and result
' types through GenericBase's type arguments and a constant action string through a read-only
' override. Every constructor passes the HttpClient straight to the base constructor and no class
' adds fields, so instances of one class differ only in the client. The action strings follow the
' Folder file, with MyList in place of MyFolder and the rest unchanged.
Imports OaApiClient.Lists
Imports DorvaZa.Lists

Namespace OaApiClient.Lists
''' <summary>
''' Gives the pair Lists/MyListCreate, and its request and result types resolve via the
''' OaApiClient.Lists and DorvaZa.Lists imports.
''' </summary>
Public Class MyListCreate
    Inherits GenericBase(Of MyListCreateRequest, MyListCreateResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    ''' <summary>
    ''' This literal recurs in all nine classes, so a rename of the controller must edit each one.
    ''' </summary>
    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "Lists"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "MyListCreate"
        End Get
    End Property

End Class
Public Class MyListEditGet
    Inherits GenericBase(Of MyListEditGetRequest, MyListEditGetResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "Lists"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "MyListEditGet"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair Lists/MyListEditUpdate, typed separately from MyListEditGet above.
''' </summary>
Public Class MyListEditUpdate
    Inherits GenericBase(Of MyListEditUpdateRequest, MyListEditUpdateResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "Lists"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "MyListEditUpdate"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair Lists/PublicCreate. OaApiClient.Folder has a class of the same name, so the
''' namespace decides which pair a caller gets.
''' </summary>
Public Class PublicCreate
    Inherits GenericBase(Of PublicCreateRequest, PublicCreateResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "Lists"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "PublicCreate"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair Lists/PublicEditGet, with PublicEditGetRequest and PublicEditGetResult from this
''' file's imports.
''' </summary>
Public Class PublicEditGet
    Inherits GenericBase(Of PublicEditGetRequest, PublicEditGetResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "Lists"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "PublicEditGet"
        End Get
    End Property

End Class
Public Class PublicEditUpdate
    Inherits GenericBase(Of PublicEditUpdateRequest, PublicEditUpdateResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "Lists"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "PublicEditUpdate"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair Lists/Delete, which is distinct from the Delete classes of Folder, FolderLinks
''' and the other namespaces.
''' </summary>
Public Class Delete
    Inherits GenericBase(Of DeleteRequest, DeleteResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "Lists"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Delete"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair Lists/DeletedItems, with its own request and result types.
''' </summary>
Public Class DeletedItems
    Inherits GenericBase(Of DeletedItemsRequest, DeletedItemsResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "Lists"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "DeletedItems"
        End Get
    End Property

End Class
''' <summary>
''' The last class gives the pair Lists/Undelete and is built like the others from a forwarded
''' HttpClient.
''' </summary>
Public Class Undelete
    Inherits GenericBase(Of UndeleteRequest, UndeleteResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "Lists"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Undelete"
        End Get
    End Property

End Class
End Namespace
