' Loads the campaign group list from the API for the current user and searches such lists by ID.
' Six public wrappers each fix an access level and call GetCampaignGroupList: 0 for the AccessView
' pair, 1 for AccessSend and -1 for All. GetCampaignGroupList fills the request from the shared
' ApiCredentials values and sends it through the shared ApiHttpClient. The AsList forms keep only
' the CampaignGroups list, and the two lookup helpers work on a list returned that way.
Imports OaApiClient.ECampaignGroup
Imports DorvaZa.ECampaignGroup

Namespace QUAVABEX
Public NotInheritable Class ApiECampaignGroupList
    ''' <summary>
    ''' Returns Nothing on any failure and puts the reason in sError. On success sError is left as
    ''' the caller passed it, so test the return value rather than sError.
    ''' </summary>
    Public Shared Function GetCampaignGroupListAccessViewAsList(Optional ByRef sError As String = Nothing) As System.Collections.Generic.List(Of DorvaZa.ECampaignGroup.ListItem)
        Return GetCampaignGroupListAsList(0, sError)
    End Function
    Public Shared Function GetCampaignGroupListAccessSendAsList(Optional ByRef sError As String = Nothing) As System.Collections.Generic.List(Of DorvaZa.ECampaignGroup.ListItem)
        Return GetCampaignGroupListAsList(1, sError)
    End Function
    Public Shared Function GetCampaignGroupListAllAsList(Optional ByRef sError As String = Nothing) As System.Collections.Generic.List(Of DorvaZa.ECampaignGroup.ListItem)
        Return GetCampaignGroupListAsList(-1, sError)
    End Function
    Public Shared Function GetCampaignGroupListAccessView(Optional ByRef sError As String = Nothing) As DorvaZa.ECampaignGroup.GetListResult
        Return GetCampaignGroupList(0, sError)
    End Function
    Public Shared Function GetCampaignGroupListAccessSend(Optional ByRef sError As String = Nothing) As DorvaZa.ECampaignGroup.GetListResult
        Return GetCampaignGroupList(1, sError)
    End Function
    Public Shared Function GetCampaignGroupListAll(Optional ByRef sError As String = Nothing) As DorvaZa.ECampaignGroup.GetListResult
        Return GetCampaignGroupList(-1, sError)
    End Function
    ''' <summary>
    ''' A failure here gives Nothing. A successful call with no groups gives an empty list, because
    ''' GetCampaignGroupList never returns a result whose CampaignGroups is Nothing.
    ''' </summary>
    Private Shared Function GetCampaignGroupListAsList(ByVal iUserAccess As Integer, _
                                      ByRef sError As String) _
                                      As System.Collections.Generic.List(Of DorvaZa.ECampaignGroup.ListItem)
        Dim lst As DorvaZa.ECampaignGroup.GetListResult = GetCampaignGroupList(iUserAccess, sError)
        Return If(lst Is Nothing, Nothing, lst.CampaignGroups)
    End Function
    Private Shared Function GetCampaignGroupList(ByVal iUserAccess As Integer, _
                                      ByRef sError As String) _
                                      As DorvaZa.ECampaignGroup.GetListResult
        Dim req As New DorvaZa.ECampaignGroup.GetListRequest
        req.aid = ApiCredentials.gApiAid
        req.sid = ApiCredentials.gApiSid
        ' The credentials, user ID and local time zone id are read again on every call, so any
        ' change to them applies to the next request.
        req.tzid = TimeZoneInfo.Local.Id
        req.UserID = ApiCredentials.gApiUid
        req.UserAccess = iUserAccess
        Dim acc As New GetList(ApiHttpClient.gApiHttpClient)
        ' Three failures are checked in order: a non-OK status from DoAction, whose message comes
        ' from HttpError; an OK status with no result object; and a result flagged
        ' PermissionDenied. Each one falls through to Return Nothing.
        If acc.DoAction(req) <> DorvaZa.Enums.eErr.eOK Then
            sError = "Unable to load the CampaignGroup list." & Environment.NewLine & _
            Environment.NewLine & _
            acc.HttpError.Message
        Else
            If acc.ResultObject Is Nothing Then
                sError = "Unable to load the CampaignGroup list." & Environment.NewLine & _
                        Environment.NewLine & _
                        "The result is null."
            Else
                If acc.ResultObject.PermissionDenied Then
                    sError = "Permission denied"
                Else
                    ' A missing list is replaced with an empty one, so callers can count or loop
                    ' over it without a null check.
                    If acc.ResultObject.CampaignGroups Is Nothing Then
                        acc.ResultObject.CampaignGroups = New System.Collections.Generic.List(Of DorvaZa.ECampaignGroup.ListItem)
                    End If
                    Return acc.ResultObject
                End If
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns True only when the ID passes AccGuidHelper's check with format "B" and some item has
    ''' the same CampaignGroupID. A Nothing or empty list gives False.
    ''' </summary>
    Public Shared Function IsCampaignGroupIDFound(ByVal lst As System.Collections.Generic.List(Of DorvaZa.ECampaignGroup.ListItem), _
                                     ByVal sCampaignGroupID As String) _
                                     As Boolean
        If AccGuidHelper.IsValidGuidAndNotNullGuid(sCampaignGroupID, "B") _
        Then
            If lst IsNot Nothing Then
                If lst.Count > 0 Then
                    ' IDs are compared as text, ordinal and ignoring case, so "{ab12...}" matches
                    ' "{AB12...}", but the same GUID written in another text layout does not.
                    Return lst.Find(Function(p As DorvaZa.ECampaignGroup.ListItem) p.CampaignGroupID.Equals(sCampaignGroupID, StringComparison.OrdinalIgnoreCase)) IsNot Nothing
                End If
            End If
        End If
        Return False
    End Function
    Public Shared Function FindByCampaignGroupID(ByVal lst As System.Collections.Generic.List(Of DorvaZa.ECampaignGroup.ListItem), _
                                     ByVal sCampaignGroupID As String) _
                                     As DorvaZa.ECampaignGroup.ListItem
        ' Returns the first matching item, or Nothing when the ID fails the check, the list is
        ' Nothing or empty, or no item matches.
        If AccGuidHelper.IsValidGuidAndNotNullGuid(sCampaignGroupID, "B") _
        Then
            If lst IsNot Nothing Then
                If lst.Count > 0 Then
                    Return lst.Find(Function(p As DorvaZa.ECampaignGroup.ListItem) p.CampaignGroupID.Equals(sCampaignGroupID, StringComparison.OrdinalIgnoreCase))
                End If
            End If
        End If
        Return Nothing
    End Function
End Class
End Namespace
