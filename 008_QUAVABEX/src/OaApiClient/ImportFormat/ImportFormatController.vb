' Declares four client classes for the controller string ImportFormat, each fixing a request type,
' a result type and an action string for GenericBase. Constructors hand the HttpClient to the base
' unchanged, and the classes declare no fields of their own.
Imports OaApiClient.ImportFormat
Imports DorvaZa.ImportFormat

Namespace OaApiClient.ImportFormat
''' <summary>
''' Gives the pair ImportFormat/GetList, and the unqualified type names resolve through this file's
''' two Imports.
''' </summary>
Public Class GetList
    Inherits GenericBase(Of GetListRequest, GetListResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ImportFormat"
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
            Return "ImportFormat"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Add"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair ImportFormat/Update. It has the same action string as DataSheet's Update but a
''' different controller and different types.
''' </summary>
Public Class Update
    Inherits GenericBase(Of UpdateRequest, UpdateResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ImportFormat"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Update"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair ImportFormat/Delete. Like each class here it returns constants, so all instances
''' report the same pair.
''' </summary>
Public Class Delete
    Inherits GenericBase(Of DeleteRequest, DeleteResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ImportFormat"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Delete"
        End Get
    End Property

End Class
End Namespace
