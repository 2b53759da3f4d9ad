' Subclasses GenericBase for ContactRequest and ContactResult with the fixed strings "CalView" and
' "Contact".
Imports DorvaZa.CalView

Namespace OaApiClient.CalView


    ''' <summary>
    ''' This name matches the OaApiClient.Contact namespace, so inside OaApiClient a bare Contact
    ''' may need qualifying.
    ''' </summary>
    Public Class Contact
        Inherits GenericBase(Of ContactRequest, ContactResult)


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
                Return "Contact"
            End Get
        End Property

    End Class

End Namespace
