' Binds DeleteTaskRequest and DeleteTaskResult to GenericBase and returns the fixed strings
' "CalEdit" and "DeleteTask" from its overridden properties.
Imports DorvaZa.CalEdit

Namespace OaApiClient.CalEdit

    Public Class DeleteTask
        Inherits GenericBase(Of DeleteTaskRequest, DeleteTaskResult)


        ''' <summary>
        ''' The client goes to the base constructor unchanged, and this class does not store it.
        ''' </summary>
        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "CalEdit"
            End Get
        End Property

        Public Overrides ReadOnly Property UrlAction() As String
            Get
                Return "DeleteTask"
            End Get
        End Property

    End Class

End Namespace
