' Defines five GenericBase subclasses that all answer the controller property with "Session", and
' each answers the action property with its own class name. Each one binds a request/result type
' pair from DorvaZa.Session and forwards its HttpClient to the base constructor without keeping
' it. The classes share no state and do not call one another, so nothing in this file sets an
' order in which they must be used.
Imports DorvaZa.Session

Namespace OaApiClient.Session


    ''' <summary>
    ''' Each class in this file is independent, so adding another one means repeating the
    ''' constructor and both overrides.
    ''' </summary>
    Public Class AccountStatus
        Inherits GenericBase(Of AccountStatusRequest, AccountStatusResult)


        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "Session"
            End Get
        End Property

        Public Overrides ReadOnly Property UrlAction() As String
            Get
                Return "AccountStatus"
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Login and Logout differ only in their type arguments and their action literal, and no
    ''' session state is kept in either class.
    ''' </summary>
    Public Class Login
        Inherits GenericBase(Of LoginRequest, LoginResult)


        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "Session"
            End Get
        End Property

        Public Overrides ReadOnly Property UrlAction() As String
            Get
                Return "Login"
            End Get
        End Property

    End Class

    Public Class Logout
        Inherits GenericBase(Of LogoutRequest, LogoutResult)


        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "Session"
            End Get
        End Property

        Public Overrides ReadOnly Property UrlAction() As String
            Get
                Return "Logout"
            End Get
        End Property

    End Class

    ''' <summary>
    ''' RecoveryStatus and AccountStatus are separate classes with separate request types and action
    ''' strings, despite their similar names.
    ''' </summary>
    Public Class RecoveryStatus
        Inherits GenericBase(Of RecoveryStatusRequest, RecoveryStatusResult)


        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "Session"
            End Get
        End Property

        Public Overrides ReadOnly Property UrlAction() As String
            Get
                Return "RecoveryStatus"
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Validate forwards the client like the others, and it performs no validation in this file.
    ''' </summary>
    Public Class Validate
        Inherits GenericBase(Of ValidateRequest, ValidateResult)


        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "Session"
            End Get
        End Property

        Public Overrides ReadOnly Property UrlAction() As String
            Get
                Return "Validate"
            End Get
        End Property

    End Class

End Namespace
