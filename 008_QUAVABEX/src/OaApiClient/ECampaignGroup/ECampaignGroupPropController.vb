Namespace OaApiClient.ECampaignGroup
''' <summary>
''' Property clients for the ECampaignGroup controller, used by the campaign group properties form.
''' </summary>
Public Class PropEditGet
    Inherits GenericBase(Of DorvaZa.ECampaignGroup.PropEditGetRequest, DorvaZa.ECampaignGroup.PropEditGetResult)

    ''' <summary>
    ''' Construction only forwards the HttpClient. A PropEditGet can be created wherever a client is
    ''' at hand, with no further setup.
    ''' </summary>
    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ECampaignGroup"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            ' The action text matches ECampaign.PropEditGet. The "ECampaignGroup" controller value
            ' above is what makes the two differ.
            Return "PropEditGet"
        End Get
    End Property
End Class
''' <summary>
''' PropEditSave binds its own request and result types. By name, these are distinct from the ones
''' PropEditGet uses.
''' </summary>
Public Class PropEditSave
    Inherits GenericBase(Of DorvaZa.ECampaignGroup.PropEditSaveRequest, DorvaZa.ECampaignGroup.PropEditSaveResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ECampaignGroup"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "PropEditSave"
        End Get
    End Property
End Class
End Namespace
