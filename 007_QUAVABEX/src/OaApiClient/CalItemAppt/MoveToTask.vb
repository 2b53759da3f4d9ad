' Declares the GenericBase subclass for MoveToTaskRequest and MoveToTaskResult, with the
' controller "CalItemAppt" and the action "MoveToTask".
Imports DorvaZa.CalItemAppt

Namespace OaApiClient.CalItemAppt


    Public Class MoveToTask
        Inherits GenericBase(Of MoveToTaskRequest, MoveToTaskResult)


        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "CalItemAppt"
            End Get
        End Property

        Public Overrides ReadOnly Property UrlAction() As String
            Get
                ' The task-side counterpart, MoveToAppt, uses the "CalItemTask" controller
                ' instead.
                Return "MoveToTask"
            End Get
        End Property

    End Class

End Namespace
