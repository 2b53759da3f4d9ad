' Loads the campaign group console for the current API user and looks up IDs in the resulting
' list. The two public list methods differ only in the UserAccess value they send, 0 or -1. Both
' pass through GetCampaignGroupConsoleAsList to the private GetCampaignGroupConsole, which sends
' the request, reports failures through sError and sets bCanViewAll from the result.
' IsCampaignGroupIDFound and FindByCampaignGroupID then search a list returned by those methods.
Imports OaApiClient
Imports OaApiHelpersVb
Imports DorvaZa

Namespace QUAVABEX
Public NotInheritable Class ApiECampaignGroupConsole

    ''' <summary>
    ''' Sends UserAccess 0 and returns the CampaignGroups list, which is non-null on success and
    ''' Nothing on any failure.
    ''' </summary>
    Public Shared Function GetCampaignGroupConsoleAccessViewAsList(bDeletedOnly As Boolean, ByRef bCanViewAll As Boolean, Optional ByRef sError As String = Nothing) As List(Of DorvaZa.ECampaignGroup.ConsoleItem)
        Return GetCampaignGroupConsoleAsList(0, bDeletedOnly, bCanViewAll, sError)
    End Function

    ''' <summary>
    ''' Same as the access-view call except that UserAccess is -1.
    ''' </summary>
    Public Shared Function GetCampaignGroupConsoleAllAsList(bDeletedOnly As Boolean, ByRef bCanViewAll As Boolean, Optional ByRef sError As String = Nothing) As List(Of DorvaZa.ECampaignGroup.ConsoleItem)
        Return GetCampaignGroupConsoleAsList(-1, bDeletedOnly, bCanViewAll, sError)
    End Function

    Private Shared Function GetCampaignGroupConsoleAsList(iUserAccess As Integer, bDeletedOnly As Boolean, ByRef bCanViewAll As Boolean, ByRef sError As String) As List(Of DorvaZa.ECampaignGroup.ConsoleItem)
        Dim oConsole = GetCampaignGroupConsole(iUserAccess, bDeletedOnly, bCanViewAll, sError)
        If oConsole Is Nothing Then Return Nothing
        Return oConsole.CampaignGroups
    End Function

    Private Shared Function GetCampaignGroupConsole(iUserAccess As Integer, bDeletedOnly As Boolean, ByRef bCanViewAll As Boolean, ByRef sError As String) As DorvaZa.ECampaignGroup.GetConsoleResult
        ' Reset first so that every failure branch, including permission denied, leaves
        ' bCanViewAll False even if the caller passed True.
        bCanViewAll = False
        Dim oRequest As New DorvaZa.ECampaignGroup.GetConsoleRequest
        oRequest.aid = ApiCredentials.gApiAid
        oRequest.sid = ApiCredentials.gApiSid
        oRequest.tzid = TimeZoneInfo.Local.Id
        ' The user ID comes from the session value gApiUid, not from a parameter, so the console
        ' is always requested for the signed-in API user.
        oRequest.UserID = ApiCredentials.gApiUid
        oRequest.UserAccess = iUserAccess
        oRequest.DeletedOnly = bDeletedOnly
        Dim CommandObj As New OaApiClient.ECampaignGroup.GetConsole(ApiHttpClient.gApiHttpClient)
        Dim iReturn = CommandObj.DoAction(oRequest)
        If iReturn <> InterfaceModels.eReturnCode.SUCCESS Then
            sError = "Unable to load the CampaignGroup list." & Environment.NewLine & Environment.NewLine & CommandObj.HttpError.Message
        ElseIf CommandObj.ResultObject Is Nothing Then
            sError = "Unable to load the CampaignGroup list." & Environment.NewLine & Environment.NewLine & "The result is null."
        ElseIf CommandObj.ResultObject.PermissionDenied Then
            sError = "Permission denied"
        Else
            ' bCanViewAll is copied from the result only on this success path.
            bCanViewAll = CommandObj.ResultObject.CanViewAll
            ' Turning a missing list into an empty one keeps success apart from failure: an empty
            ' list means no groups, and Nothing means an error.
            If CommandObj.ResultObject.CampaignGroups Is Nothing Then CommandObj.ResultObject.CampaignGroups = New List(Of DorvaZa.ECampaignGroup.ConsoleItem)
            Return CommandObj.ResultObject
        End If
        Return Nothing
    End Function

    Public Shared Function IsCampaignGroupIDFound(lst As List(Of DorvaZa.ECampaignGroup.ConsoleItem), sCampaignGroupID As String) As Boolean
        ' If sCampaignGroupID fails AccGuidHelper.IsValidGuidAndNotNullGuid with format "B", the
        ' list is not searched and the result is False.
        If AccGuidHelper.IsValidGuidAndNotNullGuid(sCampaignGroupID, "B") Then
            If lst?.Count > 0 Then
                ' Matching ignores case, so IDs differing only in letter case count as equal; this
                ' returns True exactly when FindByCampaignGroupID with the same arguments returns
                ' an item.
                Return lst.Find(Function(p) p.CampaignGroupID.Equals(sCampaignGroupID, StringComparison.OrdinalIgnoreCase)) IsNot Nothing
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns the first item whose CampaignGroupID matches case-insensitively. It returns Nothing
    ''' for a rejected ID, a null or empty list, or no match.
    ''' </summary>
    Public Shared Function FindByCampaignGroupID(lst As List(Of DorvaZa.ECampaignGroup.ConsoleItem), sCampaignGroupID As String) As DorvaZa.ECampaignGroup.ConsoleItem
        If AccGuidHelper.IsValidGuidAndNotNullGuid(sCampaignGroupID, "B") Then
            If lst?.Count > 0 Then
                Return lst.Find(Function(p) p.CampaignGroupID.Equals(sCampaignGroupID, StringComparison.OrdinalIgnoreCase))
            End If
        End If
        Return Nothing
    End Function

End Class
End Namespace
