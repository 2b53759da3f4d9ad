' Declares five client classes sharing the controller string FieldList, each binding a distinct
' pair of request and result types from GenericBase's type arguments to its own action string.
' Every constructor forwards its HttpClient to the base unchanged and the classes declare no
' fields, so two instances of one class differ only in the client they were given.
Imports OaApiClient.FieldList
Imports DorvaZa.FieldList

Namespace OaApiClient.FieldList
''' <summary>
''' Gives the pair FieldList/StandardEditList, and its request and result types resolve through the
''' two Imports of this file.
''' </summary>
Public Class StandardEditList
    Inherits GenericBase(Of StandardEditListRequest, StandardEditListResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "FieldList"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "StandardEditList"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair FieldList/CustomEditList. CustomViewList below uses the same controller with
''' separate types.
''' </summary>
Public Class CustomEditList
    Inherits GenericBase(Of CustomEditListRequest, CustomEditListResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "FieldList"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "CustomEditList"
        End Get
    End Property

End Class
Public Class CustomViewList
    Inherits GenericBase(Of CustomViewListRequest, CustomViewListResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "FieldList"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "CustomViewList"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair FieldList/ContactNewList, with ContactNewListRequest and ContactNewListResult as
''' type arguments.
''' </summary>
Public Class ContactNewList
    Inherits GenericBase(Of ContactNewListRequest, ContactNewListResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "FieldList"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "ContactNewList"
        End Get
    End Property

End Class
''' <summary>
''' The last of the five gives the pair FieldList/ContactEditList and is built the same way as the
''' others.
''' </summary>
Public Class ContactEditList
    Inherits GenericBase(Of ContactEditListRequest, ContactEditListResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "FieldList"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "ContactEditList"
        End Get
    End Property

End Class
End Namespace
