' Ties SnoozeReminderRequest and SnoozeReminderResult to GenericBase with the fixed strings
' "CalItemTask" and "SnoozeReminder". It declares no other members.
Imports DorvaZa.CalItemTask

Namespace OaApiClient.CalItemTask


    Public Class SnoozeReminder
        Inherits GenericBase(Of SnoozeReminderRequest, SnoozeReminderResult)


        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        ''' <summary>
        ''' The controller string is the only literal that separates this class from the appointment
        ''' SnoozeReminder.
        ''' </summary>
        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "CalItemTask"
            End Get
        End Property

        Public Overrides ReadOnly Property UrlAction() As String
            Get
                Return "SnoozeReminder"
            End Get
        End Property

    End Class

End Namespace
