Namespace OaApiClient.ECampaignGroup
''' <summary>
''' Clients for the ECampaignGroup controller: each posts its request to ECampaignGroup/<action>.
''' </summary>
Public Class GetList
    Inherits GenericBase(Of DorvaZa.ECampaignGroup.GetListRequest, DorvaZa.ECampaignGroup.GetListResult)

    ''' <summary>
    ''' The constructor only forwards the client. The class adds no fields, so an instance behaves
    ''' as GenericBase plus the two constant overrides below.
    ''' </summary>
    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            ' All six classes here return this literal. It sets these clients apart from the
            ' same-named ECampaign clients, whose action strings are identical.
            Return "ECampaignGroup"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetList"
        End Get
    End Property
End Class
''' <summary>
''' This Delete takes DorvaZa.ECampaignGroup.DeleteRequest rather than the ECampaign type. Passing
''' it a campaign delete request is rejected at compile time.
''' </summary>
Public Class Delete
    Inherits GenericBase(Of DorvaZa.ECampaignGroup.DeleteRequest, DorvaZa.ECampaignGroup.DeleteResult)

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
            Return "Delete"
        End Get
    End Property
End Class
''' <summary>
''' EditGet and EditSave for groups live in this file, next to the list and delete clients. Their
''' namespace alone places them.
''' </summary>
Public Class EditGet
    Inherits GenericBase(Of DorvaZa.ECampaignGroup.EditGetRequest, DorvaZa.ECampaignGroup.EditGetResult)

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
            Return "EditGet"
        End Get
    End Property
End Class
Public Class EditSave
    Inherits GenericBase(Of DorvaZa.ECampaignGroup.EditSaveRequest, DorvaZa.ECampaignGroup.EditSaveResult)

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
            Return "EditSave"
        End Get
    End Property
End Class
''' <summary>
''' GetConsole has an ECampaign twin with the same action text. Only the controller literal
''' separates the targets the two return.
''' </summary>
Public Class GetConsole
    Inherits GenericBase(Of DorvaZa.ECampaignGroup.GetConsoleRequest, DorvaZa.ECampaignGroup.GetConsoleResult)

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
            Return "GetConsole"
        End Get
    End Property
End Class
''' <summary>
''' Undelete pairs with Delete above. Both return constant strings, so an instance keeps no record
''' of any item it acted on.
''' </summary>
Public Class Undelete
    Inherits GenericBase(Of DorvaZa.ECampaignGroup.UndeleteRequest, DorvaZa.ECampaignGroup.UndeleteResult)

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
            ' The action text must be kept in step with any other code that expects this action
            ' name, since nothing here checks it.
            Return "Undelete"
        End Get
    End Property
End Class
End Namespace
