' Specialises GenericBase for EditApptSaveRequest and EditApptSaveResult, and contributes only the
' controller "CalEdit" and the action "EditApptSave".
Imports DorvaZa.CalEdit

Namespace OaApiClient.CalEdit

    Public Class EditApptSave
        Inherits GenericBase(Of EditApptSaveRequest, EditApptSaveResult)


        ''' <summary>
        ''' The class takes no options of its own, and the HttpClient given here is the one the base
        ''' receives.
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
                Return "EditApptSave"
            End Get
        End Property

    End Class

End Namespace
