' Connects NewApptGetRequest and NewApptGetResult to GenericBase and fixes the controller and
' action strings at "CalEdit" and "NewApptGet".
Imports DorvaZa.CalEdit

Namespace OaApiClient.CalEdit

    Public Class NewApptGet
        Inherits GenericBase(Of NewApptGetRequest, NewApptGetResult)


        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "CalEdit"
            End Get
        End Property

        ''' <summary>
        ''' The Get and Save variants differ only in this string and in their type arguments.
        ''' </summary>
        Public Overrides ReadOnly Property UrlAction() As String
            Get
                Return "NewApptGet"
            End Get
        End Property

    End Class

End Namespace
