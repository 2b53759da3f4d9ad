Namespace OaApiClient.ContactLog
''' <summary>
''' Clients for the ContactLog controller: each posts its request to ContactLog/<action>.
''' </summary>
Public Class GetList
    Inherits GenericBase(Of DorvaZa.ContactLog.GetListRequest, DorvaZa.ContactLog.GetListResult)

    ''' <summary>
    ''' The client is passed to the base unchanged; the class keeps no fields of its own.
    ''' </summary>
    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ContactLog"
        End Get
    End Property

    ''' <summary>
    ''' The action name equals the class name, so ContactLog.GetList and ContactNotation.GetList
    ''' differ only by namespace, and callers must qualify which one they mean.
    ''' </summary>
    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "GetList"
        End Get
    End Property
End Class
''' <summary>
''' Delete also exists under ContactNotation and ContactReferralLink, each with different request
''' and result types.
''' </summary>
Public Class Delete
    Inherits GenericBase(Of DorvaZa.ContactLog.DeleteRequest, DorvaZa.ContactLog.DeleteResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ContactLog"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Delete"
        End Get
    End Property
End Class
End Namespace
