' Binds EditApptGetRequest and EditApptGetResult to GenericBase. Everything beyond the two
' overridden string properties comes from the base class.
Imports DorvaZa.CalEdit

Namespace OaApiClient.CalEdit

    Public Class EditApptGet
        Inherits GenericBase(Of EditApptGetRequest, EditApptGetResult)


        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "CalEdit"
            End Get
        End Property

        ''' <summary>
        ''' This literal equals the class name, so renaming the class would not change it.
        ''' </summary>
        Public Overrides ReadOnly Property UrlAction() As String
            Get
                Return "EditApptGet"
            End Get
        End Property

    End Class

End Namespace
