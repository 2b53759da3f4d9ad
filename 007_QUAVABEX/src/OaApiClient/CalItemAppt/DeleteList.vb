' Specialises GenericBase for DeleteListRequest and DeleteListResult, and answers the controller
' and action properties with "CalItemAppt" and "DeleteList".
Imports DorvaZa.CalItemAppt

Namespace OaApiClient.CalItemAppt


    ''' <summary>
    ''' OaApiClient.CalItemTask.DeleteList has the same simple name; only the namespace and the
    ''' controller string tell the two apart.
    ''' </summary>
    Public Class DeleteList
        Inherits GenericBase(Of DeleteListRequest, DeleteListResult)


        Sub New(client As Net.Http.HttpClient)
            MyBase.New(client)
        End Sub

        Public Overrides ReadOnly Property UrlController() As String
            Get
                Return "CalItemAppt"
            End Get
        End Property

        Public Overrides ReadOnly Property UrlAction() As String
            Get
                Return "DeleteList"
            End Get
        End Property

    End Class

End Namespace
