' Parameterises GenericBase with NewTaskGetRequest and NewTaskGetResult and returns the literals
' "CalEdit" and "NewTaskGet" from its property overrides.
Imports DorvaZa.CalEdit

Namespace OaApiClient.CalEdit

    ''' <summary>
    ''' The request and result names resolve through the DorvaZa.CalEdit import.
    ''' </summary>
    Public Class NewTaskGet
        Inherits GenericBase(Of NewTaskGetRequest, NewTaskGetResult)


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
                Return "NewTaskGet"
            End Get
        End Property

    End Class

End Namespace
