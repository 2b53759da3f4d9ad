' Binds ContactLinkRequest and ContactLinkResult from DorvaZa.CalItemAppt to GenericBase, and
' returns "CalItemAppt" and "ContactLink" from its overrides.
Imports DorvaZa.CalItemAppt

Namespace OaApiClient.CalItemAppt

    ''' <summary>
    ''' A class with the same name exists in OaApiClient.CalItemTask, so code that imports both
    ''' namespaces must qualify this name.
    ''' </summary>
    Public Class ContactLink
        Inherits GenericBase(Of ContactLinkRequest, ContactLinkResult)


        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "CalItemAppt"
            End Get
        End Property

        Public Overrides ReadOnly Property UrlAction() As String
            Get
                Return "ContactLink"
            End Get
        End Property

    End Class

End Namespace
