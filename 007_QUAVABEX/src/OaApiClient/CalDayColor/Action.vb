' Wraps three CalDayColor endpoints. Each class fixes the request and result types for one action,
' and GenericBase posts the serialized request to the base URL plus controller plus action. Each
' instance keeps only the outcome of its most recent call.
Imports System.Net.Http
Imports DorvaZa.CalDayColor

Namespace OaApiClient.CalDayColor
Public Class Add
    Inherits GenericBase(Of AddRequest, AddResult)
    Public Sub New(client As HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return Controllers.CalDayColor
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            Return "Add"
        End Get
    End Property
End Class

Public Class DayColorList
    Inherits GenericBase(Of DayColorListRequest, DayColorListResult)
    Public Sub New(client As HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return Controllers.CalDayColor
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            ' Combined with the controller this posts to CalDayColor/DayColorList.
            Return "DayColorList"
        End Get
    End Property
End Class

Public Class Update
    Inherits GenericBase(Of UpdateRequest, UpdateResult)
    Public Sub New(client As HttpClient)
        MyBase.New(client)
    End Sub

    Public Overrides ReadOnly Property UrlController As String
        Get
            Return Controllers.CalDayColor
        End Get
    End Property

    Public Overrides ReadOnly Property UrlAction As String
        Get
            ' Posts to CalDayColor/Update, with UpdateRequest and UpdateResult from this
            ' namespace.
            Return "Update"
        End Get
    End Property

End Class
End Namespace
