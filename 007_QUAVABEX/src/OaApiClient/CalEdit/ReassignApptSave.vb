' Subclasses GenericBase for ReassignApptSaveRequest and ReassignApptSaveResult, and overrides the
' controller and action properties with "CalEdit" and "ReassignApptSave".
Imports DorvaZa.CalEdit

Namespace OaApiClient.CalEdit

    Public Class ReassignApptSave
        Inherits GenericBase(Of ReassignApptSaveRequest, ReassignApptSaveResult)


        ''' <summary>
        ''' The client is neither checked nor stored here; the base constructor receives it as
        ''' given.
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
                Return "ReassignApptSave"
            End Get
        End Property

    End Class

End Namespace
