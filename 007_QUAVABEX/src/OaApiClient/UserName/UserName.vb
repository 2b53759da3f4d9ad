' Declares two GenericBase subclasses for DorvaZa.UserName types. Both return "UserName" as the
' controller and their class names as action strings, and each only forwards its HttpClient to the
' base.
Imports DorvaZa.UserName

Namespace OaApiClient.UserName


    Public Class GetAll
        Inherits GenericBase(Of GetAllRequest, GetAllResult)


        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "UserName"
            End Get
        End Property

        Public Overrides ReadOnly Property UrlAction() As String
            Get
                Return "GetAll"
            End Get
        End Property

    End Class

    ''' <summary>
    ''' GetList also names classes in HeaderSetting and PrintDef, so where those namespaces are also
    ''' imported, this one must be written as OaApiClient.UserName.GetList.
    ''' </summary>
    Public Class GetList
        Inherits GenericBase(Of GetListRequest, GetListResult)


        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "UserName"
            End Get
        End Property

        Public Overrides ReadOnly Property UrlAction() As String
            Get
                Return "GetList"
            End Get
        End Property

    End Class

End Namespace
