' Declares three client classes for the controller string ListItems, each binding request and
' result types to a fixed action string through GenericBase, with the HttpClient passed unchanged
' to the base constructor.
Imports OaApiClient.ListItems
Imports DorvaZa.ListItems

Namespace OaApiClient.ListItems
''' <summary>
''' Gives the pair ListItems/GetLists. GetList below is a separate class whose action string lacks
''' the final s.
''' </summary>
Public Class GetLists
    Inherits GenericBase(Of GetListsRequest, GetListsResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ListItems"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetLists"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair ListItems/SaveList, with its own request and result types.
''' </summary>
Public Class SaveList
    Inherits GenericBase(Of SaveListRequest, SaveListResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ListItems"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "SaveList"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair ListItems/GetList, which differs from GetLists in both action string and types.
''' </summary>
Public Class GetList
    Inherits GenericBase(Of GetListRequest, GetListResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ListItems"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetList"
        End Get
    End Property

End Class
End Namespace
