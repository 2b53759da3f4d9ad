' Ties SnoozeReminderRequest and SnoozeReminderResult to GenericBase, and supplies "CalItemAppt"
' and "SnoozeReminder" as its fixed controller and action.
Imports DorvaZa.CalItemAppt

Namespace OaApiClient.CalItemAppt


    ''' <summary>
    ''' This class shares its name with the one in OaApiClient.CalItemTask, but its request type
    ''' comes from DorvaZa.CalItemAppt through the import.
    ''' </summary>
    Public Class SnoozeReminder
        Inherits GenericBase(Of SnoozeReminderRequest, SnoozeReminderResult)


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
                Return "SnoozeReminder"
            End Get
        End Property

    End Class

End Namespace
