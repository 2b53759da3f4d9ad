' Fetches the outbox group console list and finds outbox groups by ID within a returned list.
' Unlike the other console helpers, this one takes no access or deleted filter and has no view-all
' flag. The request carries only the account, session and time zone values. Failures come back as
' Nothing with sError set, and a successful call always yields a non-null list.
Imports DorvaZa

Namespace QUAVABEX
Public NotInheritable Class ApiEOutboxGroupConsole

    Public Shared Function GetOutboxGroupConsoleAllAsList(Optional ByRef sError As String = Nothing) As List(Of EOutboxGroup.ConsoleItem)
        Return GetOutboxGroupConsoleAsList(sError)
    End Function

    Private Shared Function GetOutboxGroupConsoleAsList(ByRef sError As String) As List(Of EOutboxGroup.ConsoleItem)
        ' Nothing is returned only after a failure or denial, and sError explains which one.
        Dim oResult As EOutboxGroup.GetConsoleResult = GetOutboxGroupConsole(sError)
        If (oResult Is Nothing) Then
            Return Nothing
        End If

        Return oResult.OutboxGroups
    End Function

    Private Shared Function GetOutboxGroupConsole(ByRef sError As String) As EOutboxGroup.GetConsoleResult

        Dim oReq As New EOutboxGroup.GetConsoleRequest()
        oReq.aid = ApiCredentials.gApiAid
        oReq.sid = ApiCredentials.gApiSid
        ' No UserID is sent, so the list does not depend on ApiCredentials.gApiUid.
        oReq.tzid = TimeZoneInfo.Local.Id

        Dim oAct As New OaApiClient.EOutboxGroup.GetConsole(ApiHttpClient.gApiHttpClient)
        ' If DoAction returns non-zero, the HTTP call failed and HttpError supplies the message
        ' text.
        If (oAct.DoAction(oReq) <> 0) Then
            sError = "Unable to load the OutboxGroup list." & Environment.NewLine & Environment.NewLine & oAct.HttpError.Message
        ElseIf (oAct.ResultObject Is Nothing) Then
            sError = "Unable to load the OutboxGroup list." & Environment.NewLine & Environment.NewLine & "The result is null."
        ElseIf (oAct.ResultObject.PermissionDenied) Then
            sError = "Permission denied"
        Else
            'success
            If (oAct.ResultObject.OutboxGroups Is Nothing) Then
                oAct.ResultObject.OutboxGroups = New List(Of EOutboxGroup.ConsoleItem)
            End If
            Return oAct.ResultObject
        End If

        Return Nothing

    End Function

    Public Shared Function IsOutboxGroupIDFound(ByVal lst As List(Of EOutboxGroup.ConsoleItem), ByVal sOutboxGroupID As String) As Boolean
        ' If the ID fails the "B" check or the list is empty, the result is False.
        If (Not AccGuidHelper.IsValidGuidAndNotNullGuid(sOutboxGroupID, "B")) Then Return False
        If (lst Is Nothing OrElse lst.Count <= 0) Then Return False
        Return (lst.Find(Function(p) (p.OutboxGroupID.Equals(sOutboxGroupID, StringComparison.OrdinalIgnoreCase))) IsNot Nothing)
    End Function

    Public Shared Function FindByOutboxGroupID(ByVal lst As List(Of EOutboxGroup.ConsoleItem), ByVal sOutboxGroupID As String) As EOutboxGroup.ConsoleItem
        If (Not AccGuidHelper.IsValidGuidAndNotNullGuid(sOutboxGroupID, "B")) Then Return Nothing
        If (lst Is Nothing OrElse lst.Count <= 0) Then Return Nothing
        ' The comparison is ordinal and ignores case, and the first match wins.
        Return lst.Find(Function(p) (p.OutboxGroupID.Equals(sOutboxGroupID, StringComparison.OrdinalIgnoreCase)))
    End Function

End Class
End Namespace
