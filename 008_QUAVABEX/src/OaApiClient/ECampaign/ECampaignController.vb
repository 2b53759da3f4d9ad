Namespace OaApiClient.ECampaign
''' <summary>
''' Clients for the ECampaign controller: each posts its request to ECampaign/<action>.
''' </summary>
Public Class GetList
    Inherits GenericBase(Of DorvaZa.ECampaign.GetListRequest, DorvaZa.ECampaign.GetListResult)

    ''' <summary>
    ''' The caller's HttpClient goes straight to GenericBase. GetList declares no field of its own,
    ''' so it holds no state beyond what the base class keeps.
    ''' </summary>
    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            ' All four classes in this file return this same literal, each from its own copy.
            ' Renaming the controller means editing every class, because there is no shared
            ' constant.
            Return "ECampaign"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            ' The action is returned verbatim every time, with nothing added or normalised here.
            ' This GetList is told apart from the EBounce and ECampaignGroup classes of the same
            ' name only by its namespace and its DorvaZa type arguments.
            Return "GetList"
        End Get
    End Property
End Class
''' <summary>
''' Delete and Undelete below follow the same pattern. Each pairs its own request type with its own
''' result type.
''' </summary>
Public Class Delete
    Inherits GenericBase(Of DorvaZa.ECampaign.DeleteRequest, DorvaZa.ECampaign.DeleteResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ECampaign"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Delete"
        End Get
    End Property
End Class
Public Class GetConsole
    Inherits GenericBase(Of DorvaZa.ECampaign.GetConsoleRequest, DorvaZa.ECampaign.GetConsoleResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ECampaign"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetConsole"
        End Get
    End Property
End Class
''' <summary>
''' Undelete shares the controller literal with Delete and differs only in its action text and
''' DorvaZa types.
''' </summary>
Public Class Undelete
    Inherits GenericBase(Of DorvaZa.ECampaign.UndeleteRequest, DorvaZa.ECampaign.UndeleteResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ECampaign"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Undelete"
        End Get
    End Property
End Class
End Namespace
