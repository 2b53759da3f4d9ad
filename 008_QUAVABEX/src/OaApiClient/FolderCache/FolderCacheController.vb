' Declares two client classes under the controller string FolderCache, each binding its request
' and result types to a fixed action string through GenericBase, with the HttpClient passed
' straight to the base constructor.
Imports OaApiClient.FolderCache
Imports DorvaZa.FolderCache

Namespace OaApiClient.FolderCache
Public Class CacheList
    Inherits GenericBase(Of CacheListRequest, CacheListResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "FolderCache"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "CacheList"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair FolderCache/CacheContact. CacheList above shares the controller but not the
''' types.
''' </summary>
Public Class CacheContact
    Inherits GenericBase(Of CacheContactRequest, CacheContactResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "FolderCache"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "CacheContact"
        End Get
    End Property

End Class
End Namespace
