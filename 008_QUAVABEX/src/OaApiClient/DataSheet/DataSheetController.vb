' Declares four client classes that all report the controller string DataSheet through a read-only
' override, and each binds its own request and result types as GenericBase type arguments. The
' HttpClient given to each constructor is handed straight to the base, and none of the classes
' holds it or any other field.
Imports OaApiClient.DataSheet
Imports DorvaZa.DataSheet

Namespace OaApiClient.DataSheet
''' <summary>
''' The unqualified GetListRequest and GetListResult must resolve to exactly one type through the
''' two Imports above, or the compiler reports the name as ambiguous.
''' </summary>
Public Class GetList
    Inherits GenericBase(Of GetListRequest, GetListResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "DataSheet"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetList"
        End Get
    End Property

End Class
Public Class Add
    Inherits GenericBase(Of AddRequest, AddResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "DataSheet"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Add"
        End Get
    End Property

End Class
Public Class Update
    Inherits GenericBase(Of UpdateRequest, UpdateResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "DataSheet"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Update"
        End Get
    End Property

End Class
''' <summary>
''' Supplies the pair DataSheet/Delete. The class name Delete is also used in other namespaces of
''' this client, so callers tell them apart by namespace.
''' </summary>
Public Class Delete
    Inherits GenericBase(Of DeleteRequest, DeleteResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "DataSheet"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Delete"
        End Get
    End Property

End Class
End Namespace
