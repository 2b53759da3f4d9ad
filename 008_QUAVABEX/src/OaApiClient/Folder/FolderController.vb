' Declares nine client classes sharing the controller string Folder, each fixing a request and
' result type through GenericBase's type arguments and an action string through a read-only
' override. Each constructor passes the HttpClient it receives directly to the base constructor,
' and the classes add no fields. Create, edit-get and edit-update actions come in MyFolder and
' Public variants, each with its own request and result types, alongside Delete, DeletedItems and
' Undelete. The Lists file follows the same pattern with MyList in place of MyFolder.
Imports OaApiClient.Folder
Imports DorvaZa.Folder

Namespace OaApiClient.Folder
''' <summary>
''' Gives the pair Folder/MyFolderCreate, and its request and result types resolve via the two
''' Imports of this file.
''' </summary>
Public Class MyFolderCreate
    Inherits GenericBase(Of MyFolderCreateRequest, MyFolderCreateResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    ''' <summary>
    ''' This literal recurs in all nine classes, so a controller rename must be applied to each one.
    ''' </summary>
    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "Folder"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "MyFolderCreate"
        End Get
    End Property

End Class
Public Class MyFolderEditGet
    Inherits GenericBase(Of MyFolderEditGetRequest, MyFolderEditGetResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "Folder"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "MyFolderEditGet"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair Folder/MyFolderEditUpdate. It is typed separately from MyFolderEditGet, even
''' though both use the same controller string.
''' </summary>
Public Class MyFolderEditUpdate
    Inherits GenericBase(Of MyFolderEditUpdateRequest, MyFolderEditUpdateResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "Folder"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "MyFolderEditUpdate"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair Folder/PublicCreate. A class of the same name exists in OaApiClient.Lists, so the
''' namespace decides which pair a caller gets.
''' </summary>
Public Class PublicCreate
    Inherits GenericBase(Of PublicCreateRequest, PublicCreateResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "Folder"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "PublicCreate"
        End Get
    End Property

End Class
Public Class PublicEditGet
    Inherits GenericBase(Of PublicEditGetRequest, PublicEditGetResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "Folder"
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
            Return "Folder"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "PublicEditUpdate"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair Folder/Delete. The class name Delete is also used by several other namespaces in
''' this client.
''' </summary>
Public Class Delete
    Inherits GenericBase(Of DeleteRequest, DeleteResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "Folder"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Delete"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair Folder/DeletedItems, with its own request and result types.
''' </summary>
Public Class DeletedItems
    Inherits GenericBase(Of DeletedItemsRequest, DeletedItemsResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "Folder"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "DeletedItems"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair Folder/Undelete, with construction and overrides that match the other eight
''' classes.
''' </summary>
Public Class Undelete
    Inherits GenericBase(Of UndeleteRequest, UndeleteResult)

    ''' <summary>
    ''' Like every constructor here, it forwards the client without storing it.
    ''' </summary>
    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "Folder"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Undelete"
        End Get
    End Property

End Class
End Namespace
