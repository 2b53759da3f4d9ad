' Declares the GenericBase subclass for GetPatternRequest and GetPatternResult, and returns
' "CalRepeat" and "GetPattern" from its overrides.
Imports DorvaZa.CalRepeat

Namespace OaApiClient.CalRepeat


    Public Class GetPattern
        Inherits GenericBase(Of GetPatternRequest, GetPatternResult)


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
                ' This literal matches the class name, but renaming either one leaves the other
                ' unchanged.
                Return "GetPattern"
            End Get
        End Property

    End Class

End Namespace
