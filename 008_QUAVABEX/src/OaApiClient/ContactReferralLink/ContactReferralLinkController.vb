Namespace OaApiClient.ContactReferralLink
''' <summary>
''' Clients for the ContactReferralLink controller: each posts its request to ContactReferralLink/<action>.
''' </summary>
Public Class Add
    Inherits GenericBase(Of DorvaZa.ContactReferralLink.AddRequest, DorvaZa.ContactReferralLink.AddResult)

    ''' <summary>
    ''' The HttpClient goes to the base unchanged; nothing else is set up.
    ''' </summary>
    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    ''' <summary>
    ''' Both classes here return this controller name; only UrlAction tells them apart.
    ''' </summary>
    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ContactReferralLink"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Add"
        End Get
    End Property
End Class
''' <summary>
''' Delete posts DeleteRequest and expects DeleteResult, both from DorvaZa.ContactReferralLink.
''' </summary>
Public Class Delete
    Inherits GenericBase(Of DorvaZa.ContactReferralLink.DeleteRequest, DorvaZa.ContactReferralLink.DeleteResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ContactReferralLink"
        End Get
    End Property

    ''' <summary>
    ''' The constant is the route's last segment and equals the class name, as in every client of
    ''' this namespace.
    ''' </summary>
    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Delete"
        End Get
    End Property
End Class
End Namespace
