' Gives GenericBase the ReassignTaskSaveRequest/ReassignTaskSaveResult pair, the constant
' controller "CalEdit" and the action "ReassignTaskSave".
Imports DorvaZa.CalEdit

Namespace OaApiClient.CalEdit

    Public Class ReassignTaskSave
        Inherits GenericBase(Of ReassignTaskSaveRequest, ReassignTaskSaveResult)


        ''' <summary>
        ''' Construction only passes the HttpClient up, and this class keeps no copy of it.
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
                Return "ReassignTaskSave"
            End Get
        End Property

    End Class

End Namespace
