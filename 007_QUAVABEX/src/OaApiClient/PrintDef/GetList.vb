' Parameterises GenericBase with GetListRequest and GetListResult and returns "PrintDef" and
' "GetList" from its overrides. It keeps no state.
Imports DorvaZa.PrintDef

Namespace OaApiClient.PrintDef


    Public Class GetList
        Inherits GenericBase(Of GetListRequest, GetListResult)


        ''' <summary>
        ''' Construction does nothing beyond passing the client up.
        ''' </summary>
        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "PrintDef"
            End Get
        End Property

        Public Overrides ReadOnly Property UrlAction() As String
            Get
                Return "GetList"
            End Get
        End Property

    End Class

End Namespace
