' Subclasses GenericBase for FeatureStatusRequest and FeatureStatusResult, with the constant
' controller "Options" and the action "FeatureStatus".
Imports DorvaZa.Options

Namespace OaApiClient.Options


    Public Class FeatureStatus
        Inherits GenericBase(Of FeatureStatusRequest, FeatureStatusResult)


        ''' <summary>
        ''' The client is passed up unchanged, and this class decides nothing about features itself.
        ''' </summary>
        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "Options"
            End Get
        End Property

        Public Overrides ReadOnly Property UrlAction() As String
            Get
                Return "FeatureStatus"
            End Get
        End Property

    End Class

End Namespace
