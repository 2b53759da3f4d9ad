' Calendar-type print definition that saves and deletes itself through the remote PrintDef API.
' Each of the three methods builds a request with the session credentials (aid, sid) and the local
' time zone id, and sends it through the shared gApiHttpClient. Each maps the outcome to a status
' code: 0 on success, -101 when the call fails, -102 when the server reports permission denied,
' -1501 on any exception. ErrorDescription is overwritten on every call, so it is empty after a
' success. PrintID must be set before DeleteByPrintID or SaveAsUpdate can address a stored record,
' either by SaveAsNew or by loading through PrintDefCalFormats.GetFormats.
#Region "Imports"

#End Region

Namespace QUAVABEX
Partial Public Class PrintDefCalFormat
    Inherits PrintDefFormatBaseEx

#Region "Constants"

#End Region

#Region "Classwide Variables"

#End Region

#Region "Constructor / Destructor"

    Public Sub New()
        MyBase.New()
    End Sub

#End Region

#Region "Shared Methods"
#End Region

#Region "Properties"
    ''' <summary>
    ''' Starts at 3 for each new instance; the setter stores any value, including zero or negatives,
    ''' without a check.
    ''' </summary>
    Private _FontCount As Integer = 3
    Public Overrides Property FontCount() As Integer
        Get
            Return _FontCount
        End Get
        Set(Value As Integer)
            _FontCount = Value
        End Set
    End Property

#End Region

#Region "Methods"
    Public Function DeleteByPrintID() As Integer
        ' Left at its default 0 unless a failure branch assigns it, so 0 means success.
        Dim iReturn As Integer
        Dim strErrorDescription As String
        strErrorDescription = ""

        Try
            'Set Request object
            Dim ApiRequestDelete As New DorvaZa.PrintDef.DeleteRequest

            'Fill base properties
            ApiRequestDelete.aid = ApiCredentials.gApiAid
            ApiRequestDelete.sid = ApiCredentials.gApiSid
            ApiRequestDelete.tzid = TimeZoneInfo.Local.Id
            ' PrintID alone identifies the record to delete, and it is sent without any check.
            ApiRequestDelete.PrintID = PrintID

            Dim Request As DorvaZa.PrintDef.DeleteRequest = ApiRequestDelete
            Dim OaApiDelete As New OaApiClient.PrintDef.Delete(ApiHttpClient.gApiHttpClient)
            Dim ApiDelete As OaApiClient.PrintDef.Delete = OaApiDelete
            Dim iResult As Integer = ApiDelete.DoAction(Request)
            ' A nonzero DoAction result is treated as a failed call, and HttpError supplies the
            ' message.
            If iResult Then
                'Error calling API
                strErrorDescription = ApiDelete.HttpError.Message
                iReturn = -101
            Else
                ' The call reached the server; a denial yields -102, and any other result leaves
                ' the return at 0.
                If ApiDelete.ResultObject.PermissionDenied Then
                    strErrorDescription = "Permission denied"
                    iReturn = -102
                End If
            End If

        Catch ex As Exception
            iReturn = -1501
            strErrorDescription = ex.ToString
        Finally
            ' Runs on every path, so any earlier error text is always replaced, with an empty
            ' string on success.
            ErrorDescription = strErrorDescription
        End Try

        Return iReturn
    End Function

    Public Function SaveAsNew() As Integer
        Dim iReturn As Integer
        Dim strErrorDescription As String
        strErrorDescription = ""

        Try
            'Set PrintDef object
            Dim ApiPrintDef As New DorvaZa.PrintDef.PrintDefItem

            ' The owner is always the current session user, not the OwnerUid already held by this
            ' object, and no PrintID is set on the item.
            ApiPrintDef.OwnerUid = ApiCredentials.gApiUid
            ApiPrintDef.PrintType = DorvaZa.Constants.PrintDefFormat.PrintType_Enum.Calendar
            ApiPrintDef.CategoryName = CategoryName
            ApiPrintDef.FormatName = FormatName
            ' Settings holds the serialized form produced by ConvertToSettings;
            ' PrintDefCalFormats.GetFormats reverses it with ConvertFromSettings.
            ApiPrintDef.Settings = ConvertToSettings()

            'Set Request object
            Dim ApiRequestAdd As New DorvaZa.PrintDef.AddRequest

            'Fill base properties
            ApiRequestAdd.aid = ApiCredentials.gApiAid
            ApiRequestAdd.sid = ApiCredentials.gApiSid
            ApiRequestAdd.tzid = TimeZoneInfo.Local.Id

            'Fill specific properties
            ApiRequestAdd.PrintDef = ApiPrintDef

            Dim RequestAdd As DorvaZa.PrintDef.AddRequest = ApiRequestAdd
            Dim OaApiAdd As New OaApiClient.PrintDef.Add(ApiHttpClient.gApiHttpClient)
            Dim api As OaApiClient.PrintDef.Add = OaApiAdd
            Dim iResult As Integer = api.DoAction(RequestAdd)
            If iResult Then
                'Error calling API
                strErrorDescription = api.HttpError.Message
                iReturn = -101
            Else
                Dim AddResult As DorvaZa.PrintDef.AddResult = api.ResultObject
                If AddResult.PermissionDenied Then
                    strErrorDescription = "Permission denied"
                    iReturn = -102
                Else
                    ' The server-assigned PrintID and OwnerUid are copied back only on success, so
                    ' later SaveAsUpdate or DeleteByPrintID calls address this new record.
                    PrintID = AddResult.PrintID
                    OwnerUid = AddResult.OwnerUid
                End If
            End If

        Catch ex As Exception
            iReturn = -1501
            strErrorDescription = ex.ToString
        Finally
            ErrorDescription = strErrorDescription
        End Try

        Return iReturn
    End Function

    Public Function SaveAsUpdate() As Integer
        Dim iReturn As Integer
        Dim strErrorDescription As String
        strErrorDescription = ""

        Try
            'Set PrintDef object
            Dim ApiPrintDef As New DorvaZa.PrintDef.PrintDefItem

            ' Unlike SaveAsNew, the existing PrintID is sent to identify the record being
            ' replaced.
            ApiPrintDef.PrintID = PrintID
            ' The owner is taken from the session, and the local OwnerUid is not refreshed from
            ' the result.
            ApiPrintDef.OwnerUid = ApiCredentials.gApiUid
            ApiPrintDef.PrintType = DorvaZa.Constants.PrintDefFormat.PrintType_Enum.Calendar
            ApiPrintDef.CategoryName = CategoryName
            ApiPrintDef.FormatName = FormatName
            ApiPrintDef.Settings = ConvertToSettings()

            'Set Request object
            Dim ApiRequestUpdate As New DorvaZa.PrintDef.UpdateRequest

            'Fill base properties
            ApiRequestUpdate.aid = ApiCredentials.gApiAid
            ApiRequestUpdate.sid = ApiCredentials.gApiSid
            ApiRequestUpdate.tzid = TimeZoneInfo.Local.Id

            'Fill specific properties
            ApiRequestUpdate.PrintDef = ApiPrintDef

            Dim RequestUpdate As DorvaZa.PrintDef.UpdateRequest = ApiRequestUpdate
            Dim OaApiUpdate As New OaApiClient.PrintDef.Update(ApiHttpClient.gApiHttpClient)
            Dim api As OaApiClient.PrintDef.Update = OaApiUpdate
            Dim iResult As Integer = api.DoAction(RequestUpdate)
            If iResult Then
                'Error calling API
                strErrorDescription = api.HttpError.Message
                iReturn = -101
            Else
                ' PermissionDenied is the only part of the update result that is read.
                If api.ResultObject.PermissionDenied Then
                    strErrorDescription = "Permission denied"
                    iReturn = -102
                End If
            End If
        Catch ex As Exception
            iReturn = -1501
            ' ex.ToString keeps the exception type and stack trace, not just the message.
            strErrorDescription = ex.ToString
        Finally
            ErrorDescription = strErrorDescription
        End Try

        Return iReturn
    End Function

#End Region

End Class


End Namespace
