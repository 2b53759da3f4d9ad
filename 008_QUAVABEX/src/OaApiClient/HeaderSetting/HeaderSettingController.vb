' Declares four client classes sharing the controller string HeaderSetting, each tying one action
' string to its own request and result types through GenericBase's type arguments. The HttpClient
' given to a constructor is passed unchanged to the base, and the classes add no fields.
Imports OaApiClient.HeaderSetting
Imports DorvaZa.HeaderSetting

Namespace OaApiClient.HeaderSetting
''' <summary>
''' Gives the pair HeaderSetting/GetList. GetItem at the end of the file uses the same controller
''' with different types.
''' </summary>
Public Class GetList
    Inherits GenericBase(Of GetListRequest, GetListResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "HeaderSetting"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetList"
        End Get
    End Property

End Class
Public Class Save
    Inherits GenericBase(Of SaveRequest, SaveResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    ''' <summary>
    ''' This literal recurs in all four classes of this file, so a rename must edit each one.
    ''' </summary>
    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "HeaderSetting"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Save"
        End Get
    End Property

End Class
Public Class Delete
    Inherits GenericBase(Of DeleteRequest, DeleteResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "HeaderSetting"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Delete"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair HeaderSetting/GetItem, typed by GetItemRequest and GetItemResult.
''' </summary>
Public Class GetItem
    Inherits GenericBase(Of GetItemRequest, GetItemResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "HeaderSetting"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetItem"
        End Get
    End Property

End Class
End Namespace
