' Ties ReassignTaskGetRequest and ReassignTaskGetResult to GenericBase and answers its two string
' properties with "CalEdit" and "ReassignTaskGet".
Imports DorvaZa.CalEdit

Namespace OaApiClient.CalEdit

    Public Class ReassignTaskGet
        Inherits GenericBase(Of ReassignTaskGetRequest, ReassignTaskGetResult)


        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "CalEdit"
            End Get
        End Property

        Public Overrides ReadOnly Property UrlAction() As String
            Get
                ' This is a literal, so renaming the class leaves the value unchanged.
                Return "ReassignTaskGet"
            End Get
        End Property

    End Class

End Namespace
