' Gives GenericBase the DeleteRequest/DeleteResult pair from DorvaZa.CalRepeat and the fixed
' strings "CalRepeat" and "Delete".
Imports DorvaZa.CalRepeat

Namespace OaApiClient.CalRepeat


    ''' <summary>
    ''' HeaderSetting.Delete and PrintDef.Delete share this name, and each binds its own namespace's
    ''' request and result types.
    ''' </summary>
    Public Class Delete
        Inherits GenericBase(Of DeleteRequest, DeleteResult)


        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "CalRepeat"
            End Get
        End Property

        Public Overrides ReadOnly Property UrlAction() As String
            Get
                Return "Delete"
            End Get
        End Property

    End Class

End Namespace
