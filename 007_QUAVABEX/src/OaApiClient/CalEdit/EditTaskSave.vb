' Subclasses GenericBase with EditTaskSaveRequest and EditTaskSaveResult, and its overrides return
' "CalEdit" and "EditTaskSave" on every call.
Imports DorvaZa.CalEdit

Namespace OaApiClient.CalEdit

    Public Class EditTaskSave
        Inherits GenericBase(Of EditTaskSaveRequest, EditTaskSaveResult)


        ''' <summary>
        ''' Creating an instance only forwards the client, so this class does no network work during
        ''' construction.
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
                Return "EditTaskSave"
            End Get
        End Property

    End Class

End Namespace
