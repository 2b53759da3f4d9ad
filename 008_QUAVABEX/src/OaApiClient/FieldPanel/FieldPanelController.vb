' Declares four client classes for the controller string FieldPanel, each giving GenericBase a
' request type, a result type and a fixed action string. The HttpClient passed to each constructor
' goes straight to the base, and the classes declare no fields of their own.
Imports OaApiClient.FieldPanel
Imports DorvaZa.FieldPanel

Namespace OaApiClient.FieldPanel
''' <summary>
''' This class has the same name as GetList in other OaApiClient namespaces, and the namespace
''' OaApiClient.FieldPanel tells them apart.
''' </summary>
Public Class GetList
    Inherits GenericBase(Of GetListRequest, GetListResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    ''' <summary>
    ''' This literal recurs in all four classes, so a controller rename must edit each one.
    ''' </summary>
    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "FieldPanel"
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
            Return "FieldPanel"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Add"
        End Get
    End Property

End Class
Public Class EditGet
    Inherits GenericBase(Of EditGetRequest, EditGetResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "FieldPanel"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "EditGet"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair FieldPanel/EditSave, typed by EditSaveRequest and EditSaveResult from this file's
''' imports.
''' </summary>
Public Class EditSave
    Inherits GenericBase(Of EditSaveRequest, EditSaveResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "FieldPanel"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "EditSave"
        End Get
    End Property

End Class
End Namespace
