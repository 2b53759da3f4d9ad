' Declares the GenericBase subclass for ReminderListRequest and ReminderListResult, with "CalView"
' as the controller and "ReminderList" as the action.
Imports DorvaZa.CalView

Namespace OaApiClient.CalView


    Public Class ReminderList
        Inherits GenericBase(Of ReminderListRequest, ReminderListResult)


        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "CalView"
            End Get
        End Property

        Public Overrides ReadOnly Property UrlAction() As String
            Get
                ' The value is the same on every read and for every instance, because the class
                ' holds no field that could alter it.
                Return "ReminderList"
            End Get
        End Property

    End Class

End Namespace
