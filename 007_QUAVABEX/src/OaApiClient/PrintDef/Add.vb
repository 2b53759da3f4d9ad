' Connects AddRequest and AddResult from DorvaZa.PrintDef to GenericBase, and returns "PrintDef"
' and "Add" from its overrides.
Imports DorvaZa.PrintDef

Namespace OaApiClient.PrintDef

    Public Class Add
        Inherits GenericBase(Of AddRequest, AddResult)


        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        Public Overrides ReadOnly Property UrlController() As String
            Get
                ' Every PrintDef class shown returns this same literal from its own property.
                Return "PrintDef"
            End Get
        End Property

        Public Overrides ReadOnly Property UrlAction() As String
            Get
                Return "Add"
            End Get
        End Property

    End Class

End Namespace
