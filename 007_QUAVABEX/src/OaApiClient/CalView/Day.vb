' Gives GenericBase the DayRequest/DayResult pair, the constant controller "CalView" and the
' action "Day".
Imports DorvaZa.CalView

Namespace OaApiClient.CalView


    Public Class Day
        Inherits GenericBase(Of DayRequest, DayResult)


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
                ' This is singular "Day", while the separate Days class returns "Days", so the two
                ' are not interchangeable.
                Return "Day"
            End Get
        End Property

    End Class

End Namespace
