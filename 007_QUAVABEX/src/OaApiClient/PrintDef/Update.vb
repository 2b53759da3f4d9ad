' Binds UpdateRequest and UpdateResult to GenericBase and returns the literals "PrintDef" and
' "Update".
Imports DorvaZa.PrintDef

Namespace OaApiClient.PrintDef

    ''' <summary>
    ''' Unlike the CalItem versions, this declaration has no brackets, and Update compiles here as a
    ''' plain identifier.
    ''' </summary>
    Public Class Update
        Inherits GenericBase(Of UpdateRequest, UpdateResult)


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
                Return "Update"
            End Get
        End Property

    End Class

End Namespace
