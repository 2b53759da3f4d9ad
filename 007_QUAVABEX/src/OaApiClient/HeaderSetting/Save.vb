' Ties SaveRequest and SaveResult to GenericBase and supplies the fixed strings "HeaderSetting"
' and "Save". It has no state.
Imports DorvaZa.HeaderSetting

Namespace OaApiClient.HeaderSetting


    Public Class Save
        Inherits GenericBase(Of SaveRequest, SaveResult)


        ''' <summary>
        ''' Nothing is saved at construction; the client is only forwarded.
        ''' </summary>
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
                Return "Save"
            End Get
        End Property

    End Class

End Namespace
