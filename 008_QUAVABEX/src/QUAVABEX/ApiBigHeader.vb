' Loads and saves import and export log entries through the remote API. Both Get methods send a
' filter made of a proxy-only flag and a search text, and hand back the server's list result as
' received. Both Save methods send one string value and hand back the server's save result. Every
' request carries the shared session values and the local time zone id but no user id. On a
' non-zero DoAction status each method returns Nothing and sets sError to a heading, a blank line
' and the HTTP error message.
Imports System.Runtime.CompilerServices
Imports DorvaZa.BigHeader

Namespace QUAVABEX
Public NotInheritable Class ApiBigHeader
    ''' <summary>
    ''' GetProxyOnly becomes GetCreatedByProxyOnly and sContainingText is passed as is; no filtering
    ''' happens on this side, so an empty or Nothing text is left to the server.
    ''' </summary>
    Public Shared Function GetImportLogs(GetProxyOnly As Boolean, sContainingText As String,
                                         Optional ByRef sError As String = Nothing) As GetImportListResult
        Dim vRequest = New GetImportListRequest()
        vRequest.aid = ApiCredentials.gApiAid
        vRequest.sid = ApiCredentials.gApiSid
        vRequest.tzid = TimeZoneInfo.Local.Id
        vRequest.GetCreatedByProxyOnly = GetProxyOnly
        vRequest.ContainingText = sContainingText
        Dim vClient = New OaApiClient.BigHeader.GetImportList(ApiHttpClient.gApiHttpClient)
        If vClient.DoAction(vRequest) <> 0 Then
            sError = "Unable to Load the Import Logs." & Environment.NewLine & Environment.NewLine & vClient.HttpError.Message
            Return Nothing
        End If
        ' The raw result object is returned without unwrapping, and sError is not cleared on
        ' success.
        Return vClient.ResultObject
    End Function
    ''' <summary>
    ''' Mirrors GetImportLogs for export logs, with the same filter fields and failure handling.
    ''' </summary>
    Public Shared Function GetExportLogs(GetProxyOnly As Boolean, sContainingText As String,
                                         Optional ByRef sError As String = Nothing) As GetExportListResult
        Dim vRequest = New GetExportListRequest()
        vRequest.aid = ApiCredentials.gApiAid
        vRequest.sid = ApiCredentials.gApiSid
        vRequest.tzid = TimeZoneInfo.Local.Id
        vRequest.GetCreatedByProxyOnly = GetProxyOnly
        vRequest.ContainingText = sContainingText
        Dim vClient = New OaApiClient.BigHeader.GetExportList(ApiHttpClient.gApiHttpClient)
        If vClient.DoAction(vRequest) <> 0 Then
            sError = "Unable to Load the Export Logs." & Environment.NewLine & Environment.NewLine & vClient.HttpError.Message
            Return Nothing
        End If
        Return vClient.ResultObject
    End Function
    ''' <summary>
    ''' ItemValue is sent unaltered as one string, so any formatting of the log entry is the
    ''' caller's job.
    ''' </summary>
    Public Shared Function SaveImportLog(ItemValue As String, Optional ByRef sError As String = Nothing) As SaveImportLogResult
        Dim vRequest = New SaveImportLogRequest()
        vRequest.aid = ApiCredentials.gApiAid
        vRequest.sid = ApiCredentials.gApiSid
        vRequest.tzid = TimeZoneInfo.Local.Id
        vRequest.ItemValue = ItemValue
        Dim vClient = New OaApiClient.BigHeader.SaveImportLog(ApiHttpClient.gApiHttpClient)
        If vClient.DoAction(vRequest) <> 0 Then
            sError = "Unable to save the Import Log." & Environment.NewLine & Environment.NewLine & vClient.HttpError.Message
            Return Nothing
        End If
        Return vClient.ResultObject
    End Function
    ''' <summary>
    ''' Mirrors SaveImportLog for export logs, returning Nothing with sError set when DoAction
    ''' fails.
    ''' </summary>
    Public Shared Function SaveExportLog(ItemValue As String, Optional ByRef sError As String = Nothing) As SaveExportLogResult
        Dim vRequest = New SaveExportLogRequest()
        vRequest.aid = ApiCredentials.gApiAid
        vRequest.sid = ApiCredentials.gApiSid
        vRequest.tzid = TimeZoneInfo.Local.Id
        vRequest.ItemValue = ItemValue
        Dim vClient = New OaApiClient.BigHeader.SaveExportLog(ApiHttpClient.gApiHttpClient)
        If vClient.DoAction(vRequest) <> 0 Then
            sError = "Unable to save the Export Log." & Environment.NewLine & Environment.NewLine & vClient.HttpError.Message
            Return Nothing
        End If
        Return vClient.ResultObject
    End Function


End Class
End Namespace
