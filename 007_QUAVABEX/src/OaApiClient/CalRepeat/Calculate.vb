' Subclasses GenericBase for CalculateRequest and CalculateResult with the controller "CalRepeat"
' and the action "Calculate"; it computes nothing itself.
Imports DorvaZa.CalRepeat

Namespace OaApiClient.CalRepeat


    Public Class Calculate
        Inherits GenericBase(Of CalculateRequest, CalculateResult)


        ''' <summary>
        ''' The HttpClient is forwarded unchanged and is not stored in this class.
        ''' </summary>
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
                Return "Calculate"
            End Get
        End Property

    End Class

End Namespace
