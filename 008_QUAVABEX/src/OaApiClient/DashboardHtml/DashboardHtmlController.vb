Namespace OaApiClient.DashboardHtml
''' <summary>
''' Clients for the DashboardHtml controller: each posts its request to DashboardHtml/<action>.
''' </summary>
Public Class GetCalendar
    Inherits GenericBase(Of DorvaZa.DashboardHtml.GetCalendarRequest, DorvaZa.DashboardHtml.GetCalendarResult)

    ''' <summary>
    ''' The constructor only hands the HttpClient to GenericBase; like the other fifteen classes
    ''' here, GetCalendar adds no member beyond the two route properties.
    ''' </summary>
    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    ''' <summary>
    ''' All sixteen classes in this namespace return this same controller name, so renaming the
    ''' controller on the server means editing each one.
    ''' </summary>
    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "DashboardHtml"
        End Get
    End Property

    ''' <summary>
    ''' Each action string here starts with Get and equals its class name; a typo in it still
    ''' compiles but posts to a different route.
    ''' </summary>
    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetCalendar"
        End Get
    End Property
End Class
''' <summary>
''' A new action follows this pattern: a class named after the action, its DorvaZa request and
''' result types as generic arguments, and the action string.
''' </summary>
Public Class GetCatLinks
    Inherits GenericBase(Of DorvaZa.DashboardHtml.GetCatLinksRequest, DorvaZa.DashboardHtml.GetCatLinksResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "DashboardHtml"
        End Get
    End Property

    ''' <summary>
    ''' The properties are read-only overrides, so one instance always targets one route; a
    ''' different action needs a different class, not a changed value.
    ''' </summary>
    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetCatLinks"
        End Get
    End Property
End Class
''' <summary>
''' GetContactInfo and GetContactLinks share a prefix but nothing else; each has its own request and
''' result types under DorvaZa.DashboardHtml.
''' </summary>
Public Class GetContactInfo
    Inherits GenericBase(Of DorvaZa.DashboardHtml.GetContactInfoRequest, DorvaZa.DashboardHtml.GetContactInfoResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "DashboardHtml"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetContactInfo"
        End Get
    End Property
End Class
''' <summary>
''' The generic arguments are the only place the compiler checks that a request and a result belong
''' together; the route strings are not checked.
''' </summary>
Public Class GetContactLinks
    Inherits GenericBase(Of DorvaZa.DashboardHtml.GetContactLinksRequest, DorvaZa.DashboardHtml.GetContactLinksResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "DashboardHtml"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetContactLinks"
        End Get
    End Property
End Class
Public Class GetCustoms
    Inherits GenericBase(Of DorvaZa.DashboardHtml.GetCustomsRequest, DorvaZa.DashboardHtml.GetCustomsResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "DashboardHtml"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetCustoms"
        End Get
    End Property
End Class
''' <summary>
''' GetDataSheet uses GetDataSheetRequest and GetDataSheetResult; the class name, the action string
''' and both type names share one stem, as everywhere here.
''' </summary>
Public Class GetDataSheet
    Inherits GenericBase(Of DorvaZa.DashboardHtml.GetDataSheetRequest, DorvaZa.DashboardHtml.GetDataSheetResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "DashboardHtml"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetDataSheet"
        End Get
    End Property
End Class
''' <summary>
''' GetDocLinks and GetFolders sit side by side but post to separate actions; nothing in these
''' classes links one call to the other.
''' </summary>
Public Class GetDocLinks
    Inherits GenericBase(Of DorvaZa.DashboardHtml.GetDocLinksRequest, DorvaZa.DashboardHtml.GetDocLinksResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "DashboardHtml"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetDocLinks"
        End Get
    End Property
End Class
Public Class GetFolders
    Inherits GenericBase(Of DorvaZa.DashboardHtml.GetFoldersRequest, DorvaZa.DashboardHtml.GetFoldersResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "DashboardHtml"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetFolders"
        End Get
    End Property
End Class
''' <summary>
''' GetLogs belongs to the DashboardHtml controller, apart from ContactLog.GetList, which posts to
''' ContactLog with different types.
''' </summary>
Public Class GetLogs
    Inherits GenericBase(Of DorvaZa.DashboardHtml.GetLogsRequest, DorvaZa.DashboardHtml.GetLogsResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "DashboardHtml"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetLogs"
        End Get
    End Property
End Class
''' <summary>
''' GetMailingLists, like its neighbours, differs from them only in the strings and types shown; any
''' behaviour beyond the route comes from GenericBase.
''' </summary>
Public Class GetMailingLists
    Inherits GenericBase(Of DorvaZa.DashboardHtml.GetMailingListsRequest, DorvaZa.DashboardHtml.GetMailingListsResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "DashboardHtml"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetMailingLists"
        End Get
    End Property
End Class
''' <summary>
''' GetMyNotes and GetNotes are two separate actions with separate request and result types; calling
''' one never reaches the other.
''' </summary>
Public Class GetMyNotes
    Inherits GenericBase(Of DorvaZa.DashboardHtml.GetMyNotesRequest, DorvaZa.DashboardHtml.GetMyNotesResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "DashboardHtml"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetMyNotes"
        End Get
    End Property
End Class
''' <summary>
''' GetNotations posts to DashboardHtml, not to the ContactNotation controller, whose GetList, Add
''' and Delete have types of their own.
''' </summary>
Public Class GetNotations
    Inherits GenericBase(Of DorvaZa.DashboardHtml.GetNotationsRequest, DorvaZa.DashboardHtml.GetNotationsResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "DashboardHtml"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetNotations"
        End Get
    End Property
End Class
Public Class GetNotes
    Inherits GenericBase(Of DorvaZa.DashboardHtml.GetNotesRequest, DorvaZa.DashboardHtml.GetNotesResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "DashboardHtml"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetNotes"
        End Get
    End Property
End Class
''' <summary>
''' GetReferralLinks is a DashboardHtml action; the ContactReferralLink clients Add and Delete post
''' to another controller with other types.
''' </summary>
Public Class GetReferralLinks
    Inherits GenericBase(Of DorvaZa.DashboardHtml.GetReferralLinksRequest, DorvaZa.DashboardHtml.GetReferralLinksResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "DashboardHtml"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetReferralLinks"
        End Get
    End Property
End Class
''' <summary>
''' GetSentEmails keeps the same shape: constructor, controller name and action name, with nothing
''' to set per instance.
''' </summary>
Public Class GetSentEmails
    Inherits GenericBase(Of DorvaZa.DashboardHtml.GetSentEmailsRequest, DorvaZa.DashboardHtml.GetSentEmailsResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "DashboardHtml"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetSentEmails"
        End Get
    End Property
End Class
''' <summary>
''' GetWebsiteLinks differs from ContactWebsiteLink.GetList in controller and in types, though both
''' names mention website links.
''' </summary>
Public Class GetWebsiteLinks
    Inherits GenericBase(Of DorvaZa.DashboardHtml.GetWebsiteLinksRequest, DorvaZa.DashboardHtml.GetWebsiteLinksResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "DashboardHtml"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            ' The last action in this namespace; the class name again doubles as the action
            ' string.
            Return "GetWebsiteLinks"
        End Get
    End Property
End Class
End Namespace
