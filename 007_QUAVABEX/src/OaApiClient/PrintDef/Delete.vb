' Declares the GenericBase subclass for DeleteRequest and DeleteResult, and answers the two string
' properties with "PrintDef" and "Delete".
Imports DorvaZa.PrintDef

Namespace OaApiClient.PrintDef


    Public Class Delete
        Inherits GenericBase(Of DeleteRequest, DeleteResult)


        ''' <summary>
        ''' The client is forwarded and is not stored in this class.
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
                Return "Delete"
            End Get
        End Property

    End Class

End Namespace
