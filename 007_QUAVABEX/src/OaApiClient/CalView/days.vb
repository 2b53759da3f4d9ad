' Parameterises GenericBase with DaysRequest and DaysResult, and returns "CalView" and "Days" from
' its overrides.
Imports DorvaZa.CalView

Namespace OaApiClient.CalView


    ''' <summary>
    ''' This is the plural counterpart of Day; the two differ in their type arguments and their
    ''' action string.
    ''' </summary>
    Public Class Days
        Inherits GenericBase(Of DaysRequest, DaysResult)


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
                Return "Days"
            End Get
        End Property

    End Class

End Namespace
