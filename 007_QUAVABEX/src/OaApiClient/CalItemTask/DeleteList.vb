' Subclasses GenericBase for DeleteListRequest and DeleteListResult with the fixed strings
' "CalItemTask" and "DeleteList"; it holds no state.
Imports DorvaZa.CalItemTask

Namespace OaApiClient.CalItemTask

    Public Class DeleteList
        Inherits GenericBase(Of DeleteListRequest, DeleteListResult)


        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        ''' <summary>
        ''' Every class shown under this namespace returns this same literal, each from its own
        ''' copy.
        ''' </summary>
        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "CalItemTask"
            End Get
        End Property

        Public Overrides ReadOnly Property UrlAction() As String
            Get
                Return "DeleteList"
            End Get
        End Property

    End Class

End Namespace
