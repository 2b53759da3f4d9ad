' Loads the campaign list from the API for the current user and searches such lists by CampaignID.
' The public wrappers choose an access level: 0 for AccessView, 1 for AccessSend and -1 for All.
' GetCampaignList builds one request from the shared ApiCredentials and sends it on the shared
' ApiHttpClient. The AsList forms then keep only the Campaigns list from the result.
Imports OaApiClient.ECampaign
Imports DorvaZa.ECampaign

Namespace QUAVABEX
Public NotInheritable Class ApiECampaignList
    ''' <summary>
    ''' Nothing means failure and sError holds why. On success sError is not written, so a value the
    ''' caller passed in stays there.
    ''' </summary>
    Public Shared Function GetCampaignListAccessViewAsList(Optional ByRef sError As String = Nothing) As System.Collections.Generic.List(Of DorvaZa.ECampaign.ListItem)
        Return GetCampaignListAsList(0, sError)
    End Function
    Public Shared Function GetCampaignListAccessSendAsList(Optional ByRef sError As String = Nothing) As System.Collections.Generic.List(Of DorvaZa.ECampaign.ListItem)
        Return GetCampaignListAsList(1, sError)
    End Function
    Public Shared Function GetCampaignListAllAsList(Optional ByRef sError As String = Nothing) As System.Collections.Generic.List(Of DorvaZa.ECampaign.ListItem)
        Return GetCampaignListAsList(-1, sError)
    End Function
    Public Shared Function GetCampaignListAccessView(Optional ByRef sError As String = Nothing) As DorvaZa.ECampaign.GetListResult
        Return GetCampaignList(0, sError)
    End Function
    Public Shared Function GetCampaignListAccessSend(Optional ByRef sError As String = Nothing) As DorvaZa.ECampaign.GetListResult
        Return GetCampaignList(1, sError)
    End Function
    Public Shared Function GetCampaignListAll(Optional ByRef sError As String = Nothing) As DorvaZa.ECampaign.GetListResult
        Return GetCampaignList(-1, sError)
    End Function
    ''' <summary>
    ''' Because a successful result always carries a list, Nothing here means the call failed and an
    ''' empty list means there are no campaigns.
    ''' </summary>
    Private Shared Function GetCampaignListAsList(ByVal iUserAccess As Integer, _
                                      ByRef sError As String) _
                                      As System.Collections.Generic.List(Of DorvaZa.ECampaign.ListItem)
        Dim lst As DorvaZa.ECampaign.GetListResult = GetCampaignList(iUserAccess, sError)
        Return If(lst Is Nothing, Nothing, lst.Campaigns)
    End Function
    ''' <summary>
    ''' Each call creates a new request and GetList action, so nothing is cached between calls.
    ''' </summary>
    Private Shared Function GetCampaignList(ByVal iUserAccess As Integer, _
                                      ByRef sError As String) _
                                      As DorvaZa.ECampaign.GetListResult
        Dim req As New DorvaZa.ECampaign.GetListRequest
        req.aid = ApiCredentials.gApiAid
        req.sid = ApiCredentials.gApiSid
        req.tzid = TimeZoneInfo.Local.Id
        req.UserID = ApiCredentials.gApiUid
        req.UserAccess = iUserAccess
        Dim acc As New GetList(ApiHttpClient.gApiHttpClient)
        ' Checks run from transport to content. First a non-OK status from DoAction, reported with
        ' HttpError's message. Then a missing result object. Then a permission refusal. Only a
        ' result that passes all three is returned.
        If acc.DoAction(req) <> DorvaZa.Enums.eErr.eOK Then
            sError = "Unable to load the Campaign list." & Environment.NewLine & _
            Environment.NewLine & _
            acc.HttpError.Message
        Else
            If acc.ResultObject Is Nothing Then
                sError = "Unable to load the Campaign list." & Environment.NewLine & _
                        Environment.NewLine & _
                        "The result is null."
            Else
                If acc.ResultObject.PermissionDenied Then
                    sError = "Permission denied"
                Else
                    ' An empty list stands in for a missing one, so a non-Nothing result never has
                    ' Campaigns = Nothing.
                    If acc.ResultObject.Campaigns Is Nothing Then
                        acc.ResultObject.Campaigns = New System.Collections.Generic.List(Of DorvaZa.ECampaign.ListItem)
                    End If
                    Return acc.ResultObject
                End If
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' The ID must pass AccGuidHelper's check with format "B" before the list is searched.
    ''' Otherwise, or when the list is Nothing or empty, the answer is False.
    ''' </summary>
    Public Shared Function IsCampaignIDFound(ByVal lst As System.Collections.Generic.List(Of DorvaZa.ECampaign.ListItem), _
                                     ByVal sCampaignID As String) _
                                     As Boolean
        If AccGuidHelper.IsValidGuidAndNotNullGuid(sCampaignID, "B") _
        Then
            If lst IsNot Nothing Then
                If lst.Count > 0 Then
                    Return lst.Find(Function(p As DorvaZa.ECampaign.ListItem) p.CampaignID.Equals(sCampaignID, StringComparison.OrdinalIgnoreCase)) IsNot Nothing
                End If
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' List.Find returns the first item whose CampaignID matches as ordinal text, ignoring case.
    ''' With duplicate IDs the later items are never returned, and when nothing matches the result
    ''' is Nothing.
    ''' </summary>
    Public Shared Function FindByCampaignID(ByVal lst As System.Collections.Generic.List(Of DorvaZa.ECampaign.ListItem), _
                                     ByVal sCampaignID As String) _
                                     As DorvaZa.ECampaign.ListItem
        If AccGuidHelper.IsValidGuidAndNotNullGuid(sCampaignID, "B") _
        Then
            If lst IsNot Nothing Then
                If lst.Count > 0 Then
                    Return lst.Find(Function(p As DorvaZa.ECampaign.ListItem) p.CampaignID.Equals(sCampaignID, StringComparison.OrdinalIgnoreCase))
                End If
            End If
        End If
        Return Nothing
    End Function
End Class
End Namespace
