' Fetches the campaign console list from the remote API and looks up campaigns by ID within a list
' it has already fetched. The three public entry points differ only in the UserAccess code and
' DeletedOnly flag they pass. All of them go through GetCampaignConsoleAsList, which unwraps the
' result that GetCampaignConsole builds. Requests read the shared ApiCredentials fields and
' ApiHttpClient, so those must be set before any call. The lookup methods make no request.
Imports DorvaZa

Namespace QUAVABEX
Public NotInheritable Class ApiECampaignConsole

    Public Shared Function GetCampaignConsoleAccessViewAsList(ByVal bDeletedOnly As Boolean, ByRef bCanViewAll As Boolean, Optional ByRef sError As String = Nothing) As List(Of ECampaign.ConsoleItem)
        Return GetCampaignConsoleAsList(0, bDeletedOnly, bCanViewAll, sError)
    End Function

    ''' <summary>
    ''' DeletedOnly is always False here, and UserAccess is 1.
    ''' </summary>
    Public Shared Function GetCampaignConsoleAccessSendAsList(ByRef bCanViewAll As Boolean, Optional ByRef sError As String = Nothing) As List(Of ECampaign.ConsoleItem)
        Return GetCampaignConsoleAsList(1, False, bCanViewAll, sError)
    End Function

    Public Shared Function GetCampaignConsoleAllAsList(ByVal bDeletedOnly As Boolean, ByRef bCanViewAll As Boolean, Optional ByRef sError As String = Nothing) As List(Of ECampaign.ConsoleItem)
        Return GetCampaignConsoleAsList(-1, bDeletedOnly, bCanViewAll, sError)
    End Function

    Private Shared Function GetCampaignConsoleAsList(ByVal iUserAccess As Integer, ByVal bDeletedOnly As Boolean, ByRef bCanViewAll As Boolean, ByRef sError As String) As List(Of ECampaign.ConsoleItem)
        ' Nothing means failure, with sError set. Success always gives a list, though it may be
        ' empty, so callers can tell the two apart.
        Dim oResult As ECampaign.GetConsoleResult = GetCampaignConsole(iUserAccess, bDeletedOnly, bCanViewAll, sError)
        If (oResult Is Nothing) Then
            Return Nothing
        End If

        Return oResult.Campaigns
    End Function

    Private Shared Function GetCampaignConsole(ByVal iUserAccess As Integer, ByVal bDeletedOnly As Boolean, ByRef bCanViewAll As Boolean, ByRef sError As String) As ECampaign.GetConsoleResult

        ' This is cleared first so that every failure path reports False, even if the caller
        ' passed in True.
        bCanViewAll = False

        Dim oReq As New ECampaign.GetConsoleRequest()
        oReq.aid = ApiCredentials.gApiAid
        oReq.sid = ApiCredentials.gApiSid
        oReq.tzid = TimeZoneInfo.Local.Id
        oReq.UserID = ApiCredentials.gApiUid
        oReq.UserAccess = iUserAccess
        oReq.DeletedOnly = bDeletedOnly

        Dim oAct As New OaApiClient.ECampaign.GetConsole(ApiHttpClient.gApiHttpClient)
        ' A non-zero DoAction code means the HTTP call failed. sError is written only on failure,
        ' so on success it keeps whatever the caller passed in.
        If (oAct.DoAction(oReq) <> 0) Then
            sError = "Unable to load the Campaign list." & Environment.NewLine & Environment.NewLine & oAct.HttpError.Message
        ElseIf (oAct.ResultObject Is Nothing) Then
            sError = "Unable to load the Campaign list." & Environment.NewLine & Environment.NewLine & "The result is null."
        ElseIf (oAct.ResultObject.PermissionDenied) Then
            sError = "Permission denied"
        Else
            'success
            bCanViewAll = oAct.ResultObject.CanViewAll
            ' An empty list replaces Nothing so callers can iterate without a null check.
            If (oAct.ResultObject.Campaigns Is Nothing) Then
                oAct.ResultObject.Campaigns = New List(Of ECampaign.ConsoleItem)
            End If
            Return oAct.ResultObject
        End If

        Return Nothing

    End Function

    Public Shared Function IsCampaignIDFound(ByVal lst As List(Of ECampaign.ConsoleItem), ByVal sCampaignID As String) As Boolean
        ' An ID that fails the helper's "B" check returns False before the list is scanned.
        If (Not AccGuidHelper.IsValidGuidAndNotNullGuid(sCampaignID, "B")) Then Return False
        If (lst Is Nothing OrElse lst.Count <= 0) Then Return False
        ' The match is ordinal and ignores case, and only the first hit matters.
        Return (lst.Find(Function(p) (p.CampaignID.Equals(sCampaignID, StringComparison.OrdinalIgnoreCase))) IsNot Nothing)
    End Function

    Public Shared Function FindByCampaignID(ByVal lst As List(Of ECampaign.ConsoleItem), ByVal sCampaignID As String) As ECampaign.ConsoleItem
        If (Not AccGuidHelper.IsValidGuidAndNotNullGuid(sCampaignID, "B")) Then Return Nothing
        If (lst Is Nothing OrElse lst.Count <= 0) Then Return Nothing
        Return lst.Find(Function(p) (p.CampaignID.Equals(sCampaignID, StringComparison.OrdinalIgnoreCase)))
    End Function

End Class
End Namespace
