' Ties UndoRequest and UndoResult to GenericBase and supplies the constant strings "CalRepeat" and
' "Undo". It keeps no state.
Imports DorvaZa.CalRepeat

Namespace OaApiClient.CalRepeat


    Public Class Undo
        Inherits GenericBase(Of UndoRequest, UndoResult)


        ''' <summary>
        ''' The client passes straight to the base constructor without being checked or kept.
        ''' </summary>
        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "CalRepeat"
            End Get
        End Property

        Public Overrides ReadOnly Property UrlAction() As String
            Get
                Return "Undo"
            End Get
        End Property

    End Class

End Namespace
