' Gives GenericBase the DorvaZa.HeaderSetting DeleteRequest and DeleteResult, and the constant
' strings "HeaderSetting" and "Delete".
Imports DorvaZa.HeaderSetting

Namespace OaApiClient.HeaderSetting


    ''' <summary>
    ''' CalRepeat.Delete and PrintDef.Delete share this name; only the namespace, the types and the
    ''' controller string differ.
    ''' </summary>
    Public Class Delete
        Inherits GenericBase(Of DeleteRequest, DeleteResult)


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
                Return "Delete"
            End Get
        End Property

    End Class

End Namespace
