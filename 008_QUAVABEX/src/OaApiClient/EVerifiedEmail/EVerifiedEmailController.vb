' Declares nine client classes under the controller string EVerifiedEmail, each pairing a request
' and result type with one action string through GenericBase's type arguments and two read-only
' overrides. Construction takes an HttpClient and forwards it unchanged to the base constructor.
' The derived classes add no fields, so any behaviour beyond these two strings comes from
' GenericBase. Because every property returns a literal and has no setter, each instance of a
' given class always yields the same controller and action pair.
Imports OaApiClient.EVerifiedEmail
Imports DorvaZa.EVerifiedEmail

Namespace OaApiClient.EVerifiedEmail
''' <summary>
''' Shares its name with GetList classes in other OaApiClient namespaces, and only the namespace,
''' here OaApiClient.EVerifiedEmail, selects this one.
''' </summary>
Public Class GetList
    Inherits GenericBase(Of GetListRequest, GetListResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    ''' <summary>
    ''' The same literal appears in all nine classes of this file, so a change to the controller
    ''' name must be repeated in each.
    ''' </summary>
    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EVerifiedEmail"
        End Get
    End Property
    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetList"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair EVerifiedEmail/EditGet. EditSave below uses the same controller with its own
''' request and result types.
''' </summary>
Public Class EditGet
    Inherits GenericBase(Of EditGetRequest, EditGetResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EVerifiedEmail"
        End Get
    End Property
    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "EditGet"
        End Get
    End Property

End Class
''' <summary>
''' Bound to PropEditGetRequest and PropEditGetResult. These are distinct types from those of
''' EditGet, even though both classes use the same controller string.
''' </summary>
Public Class PropEditGet
    Inherits GenericBase(Of PropEditGetRequest, PropEditGetResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EVerifiedEmail"
        End Get
    End Property
    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "PropEditGet"
        End Get
    End Property

End Class
Public Class EditSave
    Inherits GenericBase(Of EditSaveRequest, EditSaveResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EVerifiedEmail"
        End Get
    End Property
    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "EditSave"
        End Get
    End Property

End Class
Public Class PropEditSave
    Inherits GenericBase(Of PropEditSaveRequest, PropEditSaveResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EVerifiedEmail"
        End Get
    End Property
    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "PropEditSave"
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
            Return "EVerifiedEmail"
        End Get
    End Property
    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Delete"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair EVerifiedEmail/Undelete, with request and result types separate from those of
''' Delete above.
''' </summary>
Public Class Undelete
    Inherits GenericBase(Of UndeleteRequest, UndeleteResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EVerifiedEmail"
        End Get
    End Property
    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Undelete"
        End Get
    End Property

End Class
Public Class GetConsole
    Inherits GenericBase(Of GetConsoleRequest, GetConsoleResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EVerifiedEmail"
        End Get
    End Property
    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetConsole"
        End Get
    End Property

End Class
''' <summary>
''' The last class of the file gives the pair EVerifiedEmail/SetVerify and is built like the others
''' from an HttpClient passed to the base.
''' </summary>
Public Class SetVerify
    Inherits GenericBase(Of SetVerifyRequest, SetVerifyResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EVerifiedEmail"
        End Get
    End Property
    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "SetVerify"
        End Get
    End Property

End Class
End Namespace
