' Declares the GenericBase subclass for MoveToApptRequest and MoveToApptResult, and returns
' "CalItemTask" and "MoveToAppt" from its two overrides.
Imports DorvaZa.CalItemTask

Namespace OaApiClient.CalItemTask


    Public Class MoveToAppt
        Inherits GenericBase(Of MoveToApptRequest, MoveToApptResult)


        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "CalItemTask"
            End Get
        End Property

        Public Overrides ReadOnly Property UrlAction() As String
            Get
                ' This mirrors the appointment-side MoveToTask, which uses the "CalItemAppt"
                ' controller.
                Return "MoveToAppt"
            End Get
        End Property

    End Class

End Namespace
