' Gives GenericBase the type pair EditTaskGetRequest/EditTaskGetResult and the constant strings
' "CalEdit" and "EditTaskGet"; the class holds nothing else.
Imports DorvaZa.CalEdit

Namespace OaApiClient.CalEdit

    Public Class EditTaskGet
        Inherits GenericBase(Of EditTaskGetRequest, EditTaskGetResult)


        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        ''' <summary>
        ''' This is the same controller literal as the other CalEdit classes, but each class keeps
        ''' its own copy.
        ''' </summary>
        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "CalEdit"
            End Get
        End Property

        Public Overrides ReadOnly Property UrlAction() As String
            Get
                Return "EditTaskGet"
            End Get
        End Property

    End Class

End Namespace
