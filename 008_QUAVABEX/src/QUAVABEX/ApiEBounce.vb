' Retrieves the bounce records for one sent email. GetBounceList is the public entry and unwraps
' the list from the private GetBounce, which sends the request and separates failure cases. A
' transport failure, a null result and a permission-denied flag each set sError and yield Nothing.
' On success the list is never Nothing, so an empty list means no bounces and Nothing means the
' load failed.
Namespace QUAVABEX
''' <summary>
''' Provides Bounce Details
''' </summary>
Public NotInheritable Class ApiEBounce

    Public Shared Function GetBounceList(sSentEmailID As String, Optional ByRef sError As String = Nothing) As List(Of DorvaZa.EBounce.ListItem)
        Dim oBounce = GetBounce(sSentEmailID, sError)
        If oBounce Is Nothing Then Return Nothing
        Return oBounce.Bounces
    End Function

    Private Shared Function GetBounce(sSentEmailID As String, ByRef sError As String) As DorvaZa.EBounce.GetListResult

        Dim oRequest As New DorvaZa.EBounce.GetListRequest
        oRequest.aid = ApiCredentials.gApiAid
        oRequest.sid = ApiCredentials.gApiSid
        oRequest.tzid = TimeZoneInfo.Local.Id
        oRequest.SentEmailID = sSentEmailID
        Dim CommandObj As New OaApiClient.EBounce.GetList(ApiHttpClient.gApiHttpClient)
        Dim iReturn = CommandObj.DoAction(oRequest)
        If iReturn <> InterfaceModels.eReturnCode.SUCCESS Then
            sError = "Unable to load the Bounce list." & Environment.NewLine & Environment.NewLine & CommandObj.HttpError.Message
        ElseIf CommandObj.ResultObject Is Nothing Then
            sError = "Unable to load the Bounce list." & Environment.NewLine & Environment.NewLine & "The result is null."
        ElseIf CommandObj.ResultObject.PermissionDenied Then
            ' This message has no "Unable to load" prefix or blank line, unlike the two branches
            ' above.
            sError = "Permission denied"
        Else
            ' Replacing a missing list with an empty one is what lets GetBounceList return a
            ' non-null list on every successful load.
            If CommandObj.ResultObject.Bounces Is Nothing Then CommandObj.ResultObject.Bounces = New List(Of DorvaZa.EBounce.ListItem)
            Return CommandObj.ResultObject
        End If
        Return Nothing
    End Function


End Class
End Namespace
