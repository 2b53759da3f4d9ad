' Declares three client classes that share the controller string ContactDup and differ in action
' string and in the request and result types fixed as GenericBase type arguments. Each is built
' from an HttpClient that goes unchanged to the base constructor, and none adds fields of its own.
Imports OaApiClient.ContactDup
Imports DorvaZa.ContactDup

Namespace OaApiClient.ContactDup
''' <summary>
''' Supplies the pair ContactDup/Search. The other two classes repeat the same controller literal,
''' so renaming it means editing all three.
''' </summary>
Public Class Search
    Inherits GenericBase(Of SearchRequest, SearchResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ContactDup"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Search"
        End Get
    End Property

End Class
Public Class MergeTest
    Inherits GenericBase(Of MergeTestRequest, MergeTestResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ContactDup"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "MergeTest"
        End Get
    End Property

End Class
Public Class Merge
    Inherits GenericBase(Of MergeRequest, MergeResult)

    Public Sub New(client As Net.Http.HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return "ContactDup"
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Merge"
        End Get
    End Property

End Class
End Namespace
