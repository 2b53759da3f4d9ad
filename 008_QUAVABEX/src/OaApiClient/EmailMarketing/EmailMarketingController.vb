Namespace OaApiClient.EmailMarketing
''' <summary>
''' Clients for the EmailMarketing controller: each posts its request to EmailMarketing/<action>.
''' </summary>
Public Class ContactSearch
    Inherits GenericBase(Of DorvaZa.EmailMarketing.ContactSearchRequest, DorvaZa.EmailMarketing.ContactSearchResult)

    ''' <summary>
    ''' The constructor only forwards the HttpClient to GenericBase.
    ''' </summary>
    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            ' Both classes here, and SetupWizardSave in the other EmailMarketing file, return this
            ' same controller literal.
            Return "EmailMarketing"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            ' The action literal is fixed per class, so one ContactSearch instance can be reused
            ' for repeated searches without any state changing.
            Return "ContactSearch"
        End Get
    End Property
End Class
''' <summary>
''' FirstTime pairs FirstTimeRequest with FirstTimeResult. Apart from those types and its action
''' text, it matches ContactSearch.
''' </summary>
Public Class FirstTime
    Inherits GenericBase(Of DorvaZa.EmailMarketing.FirstTimeRequest, DorvaZa.EmailMarketing.FirstTimeResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EmailMarketing"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "FirstTime"
        End Get
    End Property
End Class
End Namespace
