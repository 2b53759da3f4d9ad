' Binds MoveRequest and MoveResult to GenericBase, and returns "CalItemAppt" and "Move" from its
' two property overrides.
Imports DorvaZa.CalItemAppt

Namespace OaApiClient.CalItemAppt


    ''' <summary>
    ''' This class is distinct from MoveToTask and from OaApiClient.CalItemTask.Move, despite the
    ''' shared wording.
    ''' </summary>
    Public Class Move
        Inherits GenericBase(Of MoveRequest, MoveResult)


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
                Return "Move"
            End Get
        End Property

    End Class

End Namespace
