' Binds MoveRequest and MoveResult to GenericBase, and supplies "CalItemTask" and "Move" as
' constant controller and action strings.
Imports DorvaZa.CalItemTask

Namespace OaApiClient.CalItemTask


    ''' <summary>
    ''' OaApiClient.CalItemAppt.Move has the same simple name, so qualify this class where both
    ''' namespaces are imported.
    ''' </summary>
    Public Class Move
        Inherits GenericBase(Of MoveRequest, MoveResult)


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
                Return "Move"
            End Get
        End Property

    End Class

End Namespace
