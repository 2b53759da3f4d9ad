' Declares five client classes with the controller string Fields, each tying one action string to
' its own request and result types through GenericBase's type arguments. Constructors only pass
' the HttpClient on to the base, and both overrides return constants, so a class's controller and
' action pair is the same for every instance.
Imports OaApiClient.Fields
Imports DorvaZa.Fields

Namespace OaApiClient.Fields
''' <summary>
''' Gives the pair Fields/CustomNewSave. The other four classes reuse the Fields literal, which must
''' change in all of them together.
''' </summary>
Public Class CustomNewSave
    Inherits GenericBase(Of CustomNewSaveRequest, CustomNewSaveResult)

    ''' <summary>
    ''' The client is handed to the base constructor and is not kept in a field here.
    ''' </summary>
    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "Fields"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "CustomNewSave"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair Fields/StandardEditGet. StandardEditSave below shares the controller but has
''' separate types.
''' </summary>
Public Class StandardEditGet
    Inherits GenericBase(Of StandardEditGetRequest, StandardEditGetResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "Fields"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "StandardEditGet"
        End Get
    End Property

End Class
Public Class StandardEditSave
    Inherits GenericBase(Of StandardEditSaveRequest, StandardEditSaveResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "Fields"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "StandardEditSave"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair Fields/CustomEditGet, typed by CustomEditGetRequest and CustomEditGetResult.
''' </summary>
Public Class CustomEditGet
    Inherits GenericBase(Of CustomEditGetRequest, CustomEditGetResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "Fields"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "CustomEditGet"
        End Get
    End Property

End Class
''' <summary>
''' Gives the pair Fields/CustomEditSave, the last of the file, with its own request and result
''' types.
''' </summary>
Public Class CustomEditSave
    Inherits GenericBase(Of CustomEditSaveRequest, CustomEditSaveResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "Fields"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "CustomEditSave"
        End Get
    End Property

End Class
End Namespace
