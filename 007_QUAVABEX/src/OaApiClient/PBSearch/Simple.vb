' Gives GenericBase the SimpleRequest/SimpleResult pair and the fixed strings "PBSearch" and
' "Simple"; nothing else is declared.
Imports DorvaZa.PBSearch

Namespace OaApiClient.PBSearch


    Public Class Simple
        Inherits GenericBase(Of SimpleRequest, SimpleResult)


        ''' <summary>
        ''' Construction only forwards the HttpClient to the base.
        ''' </summary>
        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "PBSearch"
            End Get
        End Property

        Public Overrides ReadOnly Property UrlAction() As String
            Get
                Return "Simple"
            End Get
        End Property

    End Class

End Namespace
