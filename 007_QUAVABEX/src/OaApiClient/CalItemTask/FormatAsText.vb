' Connects FormatAsTextRequest and FormatAsTextResult to GenericBase, and answers its controller
' and action properties with "CalItemTask" and "FormatAsText".
Imports DorvaZa.CalItemTask

Namespace OaApiClient.CalItemTask


    Public Class FormatAsText
        Inherits GenericBase(Of FormatAsTextRequest, FormatAsTextResult)


        ''' <summary>
        ''' Construction in this class does nothing beyond forwarding the client.
        ''' </summary>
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
                Return "FormatAsText"
            End Get
        End Property

    End Class

End Namespace
