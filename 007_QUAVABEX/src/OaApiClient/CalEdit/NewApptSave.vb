' Declares the GenericBase subclass for NewApptSaveRequest and NewApptSaveResult, with "CalEdit"
' as the controller string and "NewApptSave" as the action string.
Imports DorvaZa.CalEdit

Namespace OaApiClient.CalEdit

    Public Class NewApptSave
        Inherits GenericBase(Of NewApptSaveRequest, NewApptSaveResult)


        ''' <summary>
        ''' The client is not checked here, so whatever is passed, including Nothing, reaches the
        ''' base unchanged.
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
                Return "NewApptSave"
            End Get
        End Property

    End Class

End Namespace
