' Ties SearchRequest and SearchResult to GenericBase and supplies the fixed strings "CalView" and
' "Search". No search logic lives in this class.
Imports DorvaZa.CalView

Namespace OaApiClient.CalView


    Public Class Search
        Inherits GenericBase(Of SearchRequest, SearchResult)


        ''' <summary>
        ''' The client is forwarded as given, without any checks.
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
                Return "Search"
            End Get
        End Property

    End Class

End Namespace
