Namespace OaApiClient.EmailService
''' <summary>
''' Clients for the EmailService controller: each posts its request to EmailService/<action>.
''' </summary>
Public Class GetWebsitePageUrl
    Inherits GenericBase(Of DorvaZa.EmailService.GetWebsitePageUrlRequest, DorvaZa.EmailService.GetWebsitePageUrlResult)

    ''' <summary>
    ''' The constructor only forwards the client. None of the ten classes in this file adds a field,
    ''' so each instance carries no per-call state.
    ''' </summary>
    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            ' Every class in this file returns this same literal from its own copy. A rename must
            ' be applied to all ten.
            Return "EmailService"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            ' This action name is fixed. GetWebsitePageUrl differs from its neighbours only in
            ' this string and its DorvaZa request and result types.
            Return "GetWebsitePageUrl"
        End Get
    End Property
End Class
''' <summary>
''' MergePreviewEmail and MergeSentEmail are separate actions with separate types. A preview request
''' cannot be passed where a sent-email request is expected.
''' </summary>
Public Class MergePreviewEmail
    Inherits GenericBase(Of DorvaZa.EmailService.MergePreviewEmailRequest, DorvaZa.EmailService.MergePreviewEmailResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EmailService"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "MergePreviewEmail"
        End Get
    End Property
End Class
''' <summary>
''' MergeSentEmail has the same shape: a forwarding constructor and two constant overrides.
''' </summary>
Public Class MergeSentEmail
    Inherits GenericBase(Of DorvaZa.EmailService.MergeSentEmailRequest, DorvaZa.EmailService.MergeSentEmailResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EmailService"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "MergeSentEmail"
        End Get
    End Property
End Class
''' <summary>
''' The five OutboxGroup clients use the "EmailService" controller, not "EOutboxGroup", which the
''' EOutboxGroup GetConsole client returns. Outbox group actions and the outbox group console
''' therefore return different controller values.
''' </summary>
Public Class OutboxGroupAbort
    Inherits GenericBase(Of DorvaZa.EmailService.OutboxGroupAbortRequest, DorvaZa.EmailService.OutboxGroupAbortResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EmailService"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            ' Abort is a stand-alone class. Nothing here requires an outbox group to have been
            ' created or sent first.
            Return "OutboxGroupAbort"
        End Get
    End Property
End Class
''' <summary>
''' OutboxGroupAdd takes its own request type. Nothing in this file ties it to an outbox group made
''' by OutboxGroupNew.
''' </summary>
Public Class OutboxGroupAdd
    Inherits GenericBase(Of DorvaZa.EmailService.OutboxGroupAddRequest, DorvaZa.EmailService.OutboxGroupAddResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EmailService"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "OutboxGroupAdd"
        End Get
    End Property
End Class
''' <summary>
''' New, Add, Send, Resume and Abort are independent classes. Any order in which they must be called
''' is not enforced here and is left to callers.
''' </summary>
Public Class OutboxGroupNew
    Inherits GenericBase(Of DorvaZa.EmailService.OutboxGroupNewRequest, DorvaZa.EmailService.OutboxGroupNewResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EmailService"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            ' The action name is returned verbatim with no prefix, as in every class in this file.
            Return "OutboxGroupNew"
        End Get
    End Property
End Class
''' <summary>
''' OutboxGroupResume pairs its own request and result types and otherwise matches the other outbox
''' group clients.
''' </summary>
Public Class OutboxGroupResume
    Inherits GenericBase(Of DorvaZa.EmailService.OutboxGroupResumeRequest, DorvaZa.EmailService.OutboxGroupResumeResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EmailService"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "OutboxGroupResume"
        End Get
    End Property
End Class
''' <summary>
''' OutboxGroupSend has no shared state with OutboxGroupAdd. Each call carries only what its own
''' request object holds.
''' </summary>
Public Class OutboxGroupSend
    Inherits GenericBase(Of DorvaZa.EmailService.OutboxGroupSendRequest, DorvaZa.EmailService.OutboxGroupSendResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EmailService"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "OutboxGroupSend"
        End Get
    End Property
End Class
''' <summary>
''' SendSingleEmail uses the same controller as the outbox group actions, but it has its own request
''' and result types. Nothing here connects it to an outbox group.
''' </summary>
Public Class SendSingleEmail
    Inherits GenericBase(Of DorvaZa.EmailService.SendSingleEmailRequest, DorvaZa.EmailService.SendSingleEmailResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EmailService"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            ' The action text is fixed per class, so one instance can be reused across calls
            ' without its route changing.
            Return "SendSingleEmail"
        End Get
    End Property
End Class
''' <summary>
''' SendVerificationEmail is the last client in the file. Like the others, it consists only of a
''' forwarding constructor and two constant overrides.
''' </summary>
Public Class SendVerificationEmail
    Inherits GenericBase(Of DorvaZa.EmailService.SendVerificationEmailRequest, DorvaZa.EmailService.SendVerificationEmailResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EmailService"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            ' The action literal is returned verbatim; changing it changes only the action value
            ' that GenericBase receives through this override.
            Return "SendVerificationEmail"
        End Get
    End Property
End Class
End Namespace
