Namespace OaApiClient.ESendCampaign
''' <summary>
''' Clients for the ESendCampaign controller: each posts its request to ESendCampaign/<action>.
''' </summary>
Public Class CampaignCheck
    Inherits GenericBase(Of DorvaZa.ESendCampaign.CampaignCheckRequest, DorvaZa.ESendCampaign.CampaignCheckResult)

    ''' <summary>
    ''' The client is passed to GenericBase unchanged, and the class adds no fields.
    ''' </summary>
    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            ' All six classes in this file return this literal. Each holds its own copy, so a
            ' rename must touch every class.
            Return "ESendCampaign"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "CampaignCheck"
        End Get
    End Property
End Class
''' <summary>
''' The Check clients are separate classes. Nothing here runs them in sequence or makes one depend
''' on another's result, so callers decide any order of checks.
''' </summary>
Public Class EmailMergeDocCheck
    Inherits GenericBase(Of DorvaZa.ESendCampaign.EmailMergeDocCheckRequest, DorvaZa.ESendCampaign.EmailMergeDocCheckResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ESendCampaign"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "EmailMergeDocCheck"
        End Get
    End Property
End Class
''' <summary>
''' VerifiedEmailCheck follows the same pattern: forward the client, then return two constant route
''' strings.
''' </summary>
Public Class VerifiedEmailCheck
    Inherits GenericBase(Of DorvaZa.ESendCampaign.VerifiedEmailCheckRequest, DorvaZa.ESendCampaign.VerifiedEmailCheckResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ESendCampaign"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "VerifiedEmailCheck"
        End Get
    End Property
End Class
''' <summary>
''' WebsiteCheck has its own request and result types. A request built for another check cannot be
''' passed to it.
''' </summary>
Public Class WebsiteCheck
    Inherits GenericBase(Of DorvaZa.ESendCampaign.WebsiteCheckRequest, DorvaZa.ESendCampaign.WebsiteCheckResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ESendCampaign"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "WebsiteCheck"
        End Get
    End Property
End Class
''' <summary>
''' CreateQuick and SaveLog sit on the same controller as the checks. Only their action text and
''' DorvaZa types tell them apart.
''' </summary>
Public Class CreateQuick
    Inherits GenericBase(Of DorvaZa.ESendCampaign.CreateQuickRequest, DorvaZa.ESendCampaign.CreateQuickResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ESendCampaign"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            ' The action string is returned verbatim on every call.
            Return "CreateQuick"
        End Get
    End Property
End Class
Public Class SaveLog
    Inherits GenericBase(Of DorvaZa.ESendCampaign.SaveLogRequest, DorvaZa.ESendCampaign.SaveLogResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ESendCampaign"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            ' SaveLog has no link in this file to CreateQuick or to any check, so when it is
            ' called is left to its callers.
            Return "SaveLog"
        End Get
    End Property
End Class
End Namespace
