' Declares eight client classes for the controller string EWebsite, with the same action strings
' as the EVerifiedEmail file except that no SetVerify class exists here. Each class fixes its
' request and result types as GenericBase type arguments and forwards the HttpClient from its
' constructor to the base unchanged. Each also reports a constant controller and action pair
' through two read-only overrides.
Imports OaApiClient.EWebsite
Imports DorvaZa.EWebsite

Namespace OaApiClient.EWebsite
''' <summary>
''' The request and result names are unqualified and resolve through the OaApiClient.EWebsite and
''' DorvaZa.EWebsite imports. A name found in both namespaces would be ambiguous.
''' </summary>
Public Class GetList
    Inherits GenericBase(Of GetListRequest, GetListResult)

    ''' <summary>
    ''' The client is not stored here; only the base constructor receives it.
    ''' </summary>
    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    ''' <summary>
    ''' This literal is repeated in all eight classes of this file, so a controller rename must
    ''' touch each one.
    ''' </summary>
    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EWebsite"
        End Get
    End Property

    ''' <summary>
    ''' Together with UrlController this forms the pair EWebsite/GetList, and both values are fixed
    ''' per class, not per instance.
    ''' </summary>
    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetList"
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
            Return "EWebsite"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "EditGet"
        End Get
    End Property

End Class
Public Class PropEditGet
    Inherits GenericBase(Of PropEditGetRequest, PropEditGetResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EWebsite"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "PropEditGet"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair EWebsite/EditSave. Its EditSaveRequest and EditSaveResult resolve from the
''' EWebsite namespaces imported here, not from the like-named types of EVerifiedEmail.
''' </summary>
Public Class EditSave
    Inherits GenericBase(Of EditSaveRequest, EditSaveResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EWebsite"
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
            Return "EWebsite"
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
            Return "EWebsite"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Delete"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair EWebsite/Undelete, which differs from Delete in both action string and type
''' arguments.
''' </summary>
Public Class Undelete
    Inherits GenericBase(Of UndeleteRequest, UndeleteResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EWebsite"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Undelete"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair EWebsite/GetConsole, with the same construction and overrides as the rest of the
''' file.
''' </summary>
Public Class GetConsole
    Inherits GenericBase(Of GetConsoleRequest, GetConsoleResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EWebsite"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetConsole"
        End Get
    End Property

End Class
End Namespace
