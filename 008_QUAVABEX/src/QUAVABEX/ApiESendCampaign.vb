' Runs pre-send checks against the remote API for a campaign's parts: the campaign itself, its
' email merge document, its verified sender address and its marketing website. Each check builds a
' request from the shared ApiCredentials fields with one ID, sends it through the shared
' ApiHttpClient, and returns the result object only when the call succeeded, the body is present
' and permission was not denied. In every other case it returns Nothing and sets sError to a
' message a user can read. All the checks except the campaign check reject a malformed ID locally
' before any request is made.
Imports DorvaZa

Namespace QUAVABEX
Public NotInheritable Class ApiESendCampaign

#Region "GetCampaignCheck"

    ''' <summary>
    ''' sError is a required ByRef here, unlike in the console helpers, so callers must supply a
    ''' variable for the message.
    ''' </summary>
    Public Shared Function GetCampaignCheck(ByVal sCampaignID As String, ByRef sError As String) As ESendCampaign.CampaignCheckResult

        Dim oReq As New ESendCampaign.CampaignCheckRequest()
        oReq.aid = ApiCredentials.gApiAid
        oReq.sid = ApiCredentials.gApiSid
        oReq.tzid = TimeZoneInfo.Local.Id
        ' The campaign ID is sent without local validation, so a bad ID costs a round trip and
        ' comes back as a server-side failure.
        oReq.CampaignID = sCampaignID

        Dim oAct As New OaApiClient.ESendCampaign.CampaignCheck(ApiHttpClient.gApiHttpClient)
        ' The three failure branches are tested in order and each one falls through to Return
        ' Nothing. Only the success branch returns early.
        If (oAct.DoAction(oReq) <> 0) Then
            sError = "Unable to load the Campaign." & Environment.NewLine & Environment.NewLine & oAct.HttpError.Message
        ElseIf (oAct.ResultObject Is Nothing) Then
            sError = "Unable to load the Campaign." & Environment.NewLine & Environment.NewLine & "The result is null."
        ElseIf (oAct.ResultObject.PermissionDenied) Then
            sError = "Permission denied"
        Else
            'success
            Return oAct.ResultObject
        End If

        Return Nothing

    End Function

#End Region

#Region "GetEmailMergeDocCheck"

    Public Shared Function GetEmailMergeDocCheck(ByVal sEmailMergeDocID As String, ByRef sError As String) As ESendCampaign.EmailMergeDocCheckResult

        ' If the helper's "B" check fails, the method reports a missing document and tells the
        ' user to edit the campaign, without contacting the server.
        If (AccGuidHelper.IsValidGuidAndNotNullGuid(sEmailMergeDocID, "B") = False) Then
            sError = "There is no email merge document selected. Please edit the campaign and select an email document."
            Return Nothing
        End If

        Dim oReq As New ESendCampaign.EmailMergeDocCheckRequest()
        oReq.aid = ApiCredentials.gApiAid
        oReq.sid = ApiCredentials.gApiSid
        oReq.tzid = TimeZoneInfo.Local.Id
        oReq.EmailMergeDocID = sEmailMergeDocID

        Dim oAct As New OaApiClient.ESendCampaign.EmailMergeDocCheck(ApiHttpClient.gApiHttpClient)
        ' If the HTTP call fails, the message includes HttpError's text after a blank line.
        If (oAct.DoAction(oReq) <> 0) Then
            sError = "Unable to load the EmailMergeDoc." & Environment.NewLine & Environment.NewLine & oAct.HttpError.Message
        ElseIf (oAct.ResultObject Is Nothing) Then
            sError = "Unable to load the EmailMergeDoc." & Environment.NewLine & Environment.NewLine & "The result is null."
        ElseIf (oAct.ResultObject.PermissionDenied) Then
            ' A denial gives a short message with no detail from HttpError.
            sError = "Permission denied"
        Else
            'success
            Return oAct.ResultObject
        End If

        Return Nothing

    End Function

#End Region

#Region "GetVerifiedEmailCheck"

    Public Shared Function GetVerifiedEmailCheck(ByVal sVerifiedEmailID As String, ByRef sError As String) As ESendCampaign.VerifiedEmailCheckResult

        ' An ID that fails the GUID check is treated as no sender selected, and the method returns
        ' Nothing at once.
        If (AccGuidHelper.IsValidGuidAndNotNullGuid(sVerifiedEmailID, "B") = False) Then
            sError = "There is no verified 'from' email address selected. Please edit the campaign and select a verified 'from' email address."
            Return Nothing
        End If

        Dim oReq As New ESendCampaign.VerifiedEmailCheckRequest()
        oReq.aid = ApiCredentials.gApiAid
        oReq.sid = ApiCredentials.gApiSid
        oReq.tzid = TimeZoneInfo.Local.Id
        oReq.VerifiedEmailID = sVerifiedEmailID

        Dim oAct As New OaApiClient.ESendCampaign.VerifiedEmailCheck(ApiHttpClient.gApiHttpClient)
        ' The same sequence of failure checks as the other checks applies here, each with a
        ' message naming VerifiedEmail.
        If (oAct.DoAction(oReq) <> 0) Then
            sError = "Unable to load the VerifiedEmail." & Environment.NewLine & Environment.NewLine & oAct.HttpError.Message
        ElseIf (oAct.ResultObject Is Nothing) Then
            sError = "Unable to load the VerifiedEmail." & Environment.NewLine & Environment.NewLine & "The result is null."
        ElseIf (oAct.ResultObject.PermissionDenied) Then
            sError = "Permission denied"
        Else
            'success
            Return oAct.ResultObject
        End If

        Return Nothing

    End Function

#End Region

#Region "GetWebsiteCheck"

    Public Shared Function GetWebsiteCheck(ByVal sWebsiteID As String, ByRef sError As String) As ESendCampaign.WebsiteCheckResult

        ' An invalid website ID is reported as no marketing website selected before any request is
        ' built.
        If (AccGuidHelper.IsValidGuidAndNotNullGuid(sWebsiteID, "B") = False) Then
            sError = "There is no marketing website selected. Please edit the campaign and select a marketing website."
            Return Nothing
        End If

        Dim oReq As New ESendCampaign.WebsiteCheckRequest()
        oReq.aid = ApiCredentials.gApiAid
        oReq.sid = ApiCredentials.gApiSid
        oReq.tzid = TimeZoneInfo.Local.Id
        oReq.WebsiteID = sWebsiteID

        Dim oAct As New OaApiClient.ESendCampaign.WebsiteCheck(ApiHttpClient.gApiHttpClient)
        ' Any non-zero DoAction code is treated as a transport failure, whatever the specific
        ' value.
        If (oAct.DoAction(oReq) <> 0) Then
            sError = "Unable to load the website." & Environment.NewLine & Environment.NewLine & oAct.HttpError.Message
        ElseIf (oAct.ResultObject Is Nothing) Then
            sError = "Unable to load the website." & Environment.NewLine & Environment.NewLine & "The result is null."
        ElseIf (oAct.ResultObject.PermissionDenied) Then
            sError = "Permission denied"
        Else
            'success
            Return oAct.ResultObject
        End If

        Return Nothing

    End Function

#End Region

End Class
End Namespace
