' Subclasses GenericBase for SetOwnerRequest and SetOwnerResult, and fixes the controller at
' "Contact" and the action at "SetOwner".
Imports DorvaZa.Contact

Namespace OaApiClient.Contact


    Public Class SetOwner
        Inherits GenericBase(Of SetOwnerRequest, SetOwnerResult)


        ''' <summary>
        ''' This class handles no owner data; construction just passes the HttpClient to the base.
        ''' </summary>
        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "Contact"
            End Get
        End Property

        Public Overrides ReadOnly Property UrlAction() As String
            Get
                Return "SetOwner"
            End Get
        End Property

    End Class

End Namespace
