' Supplies GenericBase with ReassignApptGetRequest and ReassignApptGetResult plus the fixed
' strings "CalEdit" and "ReassignApptGet". It keeps no state of its own.
Imports DorvaZa.CalEdit

Namespace OaApiClient.CalEdit

    Public Class ReassignApptGet
        Inherits GenericBase(Of ReassignApptGetRequest, ReassignApptGetResult)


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
                ' ReassignApptSave pairs with this class and differs only in this value and its
                ' type arguments.
                Return "ReassignApptGet"
            End Get
        End Property

    End Class

End Namespace
