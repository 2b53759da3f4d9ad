Namespace OaApiClient.ContactWebsiteLink
''' <summary>
''' Clients for the ContactWebsiteLink controller: each posts its request to ContactWebsiteLink/<action>.
''' </summary>
Public Class GetList
    Inherits GenericBase(Of DorvaZa.ContactWebsiteLink.GetListRequest, DorvaZa.ContactWebsiteLink.GetListResult)

    ''' <summary>
    ''' Forwards the client only; each of the five classes here does the same.
    ''' </summary>
    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    ''' <summary>
    ''' All five classes return this controller name, so a rename must touch each of them.
    ''' </summary>
    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ContactWebsiteLink"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetList"
        End Get
    End Property
End Class
''' <summary>
''' AddList and DeleteList use list-named request and result types, distinct from those of
''' ContactAdd and ContactDelete.
''' </summary>
Public Class AddList
    Inherits GenericBase(Of DorvaZa.ContactWebsiteLink.AddListRequest, DorvaZa.ContactWebsiteLink.AddListResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ContactWebsiteLink"
        End Get
    End Property

    ''' <summary>
    ''' A typo in this string is not caught at compile time; only the generic types are checked.
    ''' </summary>
    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "AddList"
        End Get
    End Property
End Class
''' <summary>
''' DeleteList mirrors AddList: the same controller, with its own DeleteListRequest and
''' DeleteListResult types.
''' </summary>
Public Class DeleteList
    Inherits GenericBase(Of DorvaZa.ContactWebsiteLink.DeleteListRequest, DorvaZa.ContactWebsiteLink.DeleteListResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ContactWebsiteLink"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "DeleteList"
        End Get
    End Property
End Class
''' <summary>
''' ContactAdd and ContactDelete carry a Contact prefix in both class and action names, unlike the
''' Add and Delete classes of the other controllers.
''' </summary>
Public Class ContactAdd
    Inherits GenericBase(Of DorvaZa.ContactWebsiteLink.ContactAddRequest, DorvaZa.ContactWebsiteLink.ContactAddResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ContactWebsiteLink"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "ContactAdd"
        End Get
    End Property
End Class
''' <summary>
''' ContactDelete pairs with ContactAdd the way DeleteList pairs with AddList.
''' </summary>
Public Class ContactDelete
    Inherits GenericBase(Of DorvaZa.ContactWebsiteLink.ContactDeleteRequest, DorvaZa.ContactWebsiteLink.ContactDeleteResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ContactWebsiteLink"
        End Get
    End Property

    ''' <summary>
    ''' Only this string and the generic types set this class apart from ContactAdd.
    ''' </summary>
    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "ContactDelete"
        End Get
    End Property
End Class
End Namespace
