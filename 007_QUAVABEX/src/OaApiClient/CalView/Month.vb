' Connects MonthRequest and MonthResult to GenericBase, and answers its two string properties with
' "CalView" and "Month".
Imports DorvaZa.CalView

Namespace OaApiClient.CalView


    Public Class Month
        Inherits GenericBase(Of MonthRequest, MonthResult)


        ''' <summary>
        ''' Construction forwards the client and does nothing else in this class.
        ''' </summary>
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
                Return "Month"
            End Get
        End Property

    End Class

End Namespace
