Namespace OaApiClient.EEmailMergeDoc
''' <summary>
''' Delete and undelete clients for the EEmailMergeDoc controller, used by the email document console.
''' </summary>
Public Class Delete
    Inherits GenericBase(Of DorvaZa.EEmailMergeDoc.DeleteRequest, DorvaZa.EEmailMergeDoc.DeleteResult)

    ''' <summary>
    ''' The client is forwarded unchanged, and Delete keeps no state of its own.
    ''' </summary>
    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            ' This is the same controller literal that the EEmailMergeDoc GetConsole client
            ' returns. That class shares this namespace.
            Return "EEmailMergeDoc"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Delete"
        End Get
    End Property
End Class
''' <summary>
''' Undelete is the counterpart action. It differs from Delete only in its action literal and its
''' DorvaZa request and result types.
''' </summary>
Public Class Undelete
    Inherits GenericBase(Of DorvaZa.EEmailMergeDoc.UndeleteRequest, DorvaZa.EEmailMergeDoc.UndeleteResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "EEmailMergeDoc"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Undelete"
        End Get
    End Property
End Class
End Namespace
