' Binds EditGetRequest and EditGetResult from DorvaZa.Contact to GenericBase, and returns
' "Contact" and "EditGet" from its overrides.
Imports DorvaZa.Contact

Namespace OaApiClient.Contact

    Public Class EditGet
        Inherits GenericBase(Of EditGetRequest, EditGetResult)


        ''' <summary>
        ''' The constructor only forwards the client, and this class stores nothing.
        ''' </summary>
        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "Contact"
            End Get
        End Property

        Public Overrides ReadOnly Property UrlAction() As String
            Get
                Return "EditGet"
            End Get
        End Property

    End Class

End Namespace
