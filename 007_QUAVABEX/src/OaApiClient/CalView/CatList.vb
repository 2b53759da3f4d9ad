' Binds CatListRequest and CatListResult to GenericBase, and returns "CalView" and "CatList" from
' its controller and action overrides.
Imports DorvaZa.CalView

Namespace OaApiClient.CalView


    Public Class CatList
        Inherits GenericBase(Of CatListRequest, CatListResult)


        ''' <summary>
        ''' This class adds no field, and the client goes only to the base constructor.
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
                Return "CatList"
            End Get
        End Property

    End Class

End Namespace
