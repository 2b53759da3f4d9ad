Namespace OaApiClient.EScore
''' <summary>
''' Clients for the EScore controller: each posts its request to EScore/<action>.
''' </summary>
Public Class GetCampaign
    Inherits GenericBase(Of DorvaZa.EScore.GetCampaignRequest, DorvaZa.EScore.GetCampaignResult)

    ''' <summary>
    ''' The constructor forwards the client and adds nothing, so GetCampaign is fully defined by its
    ''' type arguments and the two strings below.
    ''' </summary>
    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EScore"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            ' Both score clients share the "EScore" controller and differ only in this action text
            ' and their DorvaZa types.
            Return "GetCampaign"
        End Get
    End Property
End Class
''' <summary>
''' GetSummary is independent of GetCampaign. Neither class calls the other or requires the other to
''' be called first.
''' </summary>
Public Class GetSummary
    Inherits GenericBase(Of DorvaZa.EScore.GetSummaryRequest, DorvaZa.EScore.GetSummaryResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EScore"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetSummary"
        End Get
    End Property
End Class
End Namespace
