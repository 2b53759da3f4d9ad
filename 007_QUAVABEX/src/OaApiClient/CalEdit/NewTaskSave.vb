' Binds GenericBase to NewTaskSaveRequest and NewTaskSaveResult, and adds only the constant
' strings "CalEdit" and "NewTaskSave".
Imports DorvaZa.CalEdit

Namespace OaApiClient.CalEdit

    Public Class NewTaskSave
        Inherits GenericBase(Of NewTaskSaveRequest, NewTaskSaveResult)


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
                ' Nothing is computed here, so every read yields the same literal and the value
                ' cannot vary between requests.
                Return "NewTaskSave"
            End Get
        End Property

    End Class

End Namespace
