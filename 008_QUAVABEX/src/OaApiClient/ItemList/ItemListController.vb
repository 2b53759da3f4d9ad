' Declares five client classes sharing the controller string ItemList, each binding its own
' request and result types to one action string via GenericBase. Each constructor forwards its
' HttpClient to the base unchanged, and no class declares a field. KeyFolders and MailingLists
' each have a Save and an Update form, while InactiveFolders has only a Save form.
Imports OaApiClient.ItemList
Imports DorvaZa.ItemList

Namespace OaApiClient.ItemList
''' <summary>
''' Gives the pair ItemList/InactiveFoldersSave, and this file has no matching Update class.
''' </summary>
Public Class InactiveFoldersSave
    Inherits GenericBase(Of InactiveFoldersSaveRequest, InactiveFoldersSaveResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ItemList"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "InactiveFoldersSave"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair ItemList/KeyFoldersSave, typed separately from KeyFoldersUpdate below.
''' </summary>
Public Class KeyFoldersSave
    Inherits GenericBase(Of KeyFoldersSaveRequest, KeyFoldersSaveResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ItemList"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "KeyFoldersSave"
        End Get
    End Property

End Class
Public Class KeyFoldersUpdate
    Inherits GenericBase(Of KeyFoldersUpdateRequest, KeyFoldersUpdateResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ItemList"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "KeyFoldersUpdate"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair ItemList/MailingListsSave, with MailingListsSaveRequest and
''' MailingListsSaveResult as type arguments.
''' </summary>
Public Class MailingListsSave
    Inherits GenericBase(Of MailingListsSaveRequest, MailingListsSaveResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ItemList"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "MailingListsSave"
        End Get
    End Property

End Class
''' <summary>
''' The last class of the file gives the pair ItemList/MailingListsUpdate. The ItemList literal
''' recurs in all five classes, so a rename must edit each one.
''' </summary>
Public Class MailingListsUpdate
    Inherits GenericBase(Of MailingListsUpdateRequest, MailingListsUpdateResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ItemList"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "MailingListsUpdate"
        End Get
    End Property

End Class
End Namespace
