' Connects DismissReminderRequest and DismissReminderResult to GenericBase and fixes the strings
' "CalItemAppt" and "DismissReminder". It declares no other members.
Imports DorvaZa.CalItemAppt

Namespace OaApiClient.CalItemAppt

    Public Class DismissReminder
        Inherits GenericBase(Of DismissReminderRequest, DismissReminderResult)


        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "CalItemAppt"
            End Get
        End Property

        ''' <summary>
        ''' The task version uses the same action string, so the controller string is the only
        ''' literal difference between them.
        ''' </summary>
        Public Overrides ReadOnly Property UrlAction() As String
            Get
                Return "DismissReminder"
            End Get
        End Property

    End Class

End Namespace
