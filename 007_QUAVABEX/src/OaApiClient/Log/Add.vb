' Binds AddRequest and AddResult from DorvaZa.Log to GenericBase, and returns "Log" and "Add" from
' its overrides.
Imports DorvaZa.Log

Namespace OaApiClient.Log


    ''' <summary>
    ''' This class has the same simple name as CalRepeat.Add and PrintDef.Add.
    ''' </summary>
    Public Class Add
        Inherits GenericBase(Of AddRequest, AddResult)


        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "Log"
            End Get
        End Property

        Public Overrides ReadOnly Property UrlAction() As String
            Get
                Return "Add"
            End Get
        End Property

    End Class

End Namespace
