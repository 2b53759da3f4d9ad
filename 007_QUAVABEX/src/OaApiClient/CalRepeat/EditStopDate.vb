' Connects EditStopDateRequest and EditStopDateResult to GenericBase, and answers the controller
' and action properties with "CalRepeat" and "EditStopDate".
Imports DorvaZa.CalRepeat

Namespace OaApiClient.CalRepeat


    Public Class EditStopDate
        Inherits GenericBase(Of EditStopDateRequest, EditStopDateResult)


        ''' <summary>
        ''' This class does no date handling; construction only passes the client to the base.
        ''' </summary>
        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "CalRepeat"
            End Get
        End Property

        Public Overrides ReadOnly Property UrlAction() As String
            Get
                Return "EditStopDate"
            End Get
        End Property

    End Class

End Namespace
