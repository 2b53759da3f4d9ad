' Connects GetItemRequest and GetItemResult to GenericBase, and answers the controller and action
' properties with "HeaderSetting" and "GetItem".
Imports DorvaZa.HeaderSetting

Namespace OaApiClient.HeaderSetting

    ''' <summary>
    ''' PrintDef has a class with this same name and the same action string.
    ''' </summary>
    Public Class GetItem
        Inherits GenericBase(Of GetItemRequest, GetItemResult)


        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "HeaderSetting"
            End Get
        End Property

        Public Overrides ReadOnly Property UrlAction() As String
            Get
                Return "GetItem"
            End Get
        End Property

    End Class

End Namespace
