' Wraps two score requests to the remote API, a website summary and per-campaign scores, and adds
' helpers that total counters on a campaign result. Every request reads the shared ApiCredentials
' fields and goes through the shared ApiHttpClient. Four public wrappers pick a ScoreType code
' from 0 to 3 and delegate to the private GetCampaign. The Total_ helpers take the result those
' calls return and add up selected integer fields, returning 0 when given Nothing.
Imports DorvaZa

Namespace QUAVABEX
Public NotInheritable Class ApiEScore

#Region "GetSummary"

    ''' <summary>
    ''' A failed HTTP call, or a missing result for a full summary, sets sError and returns Nothing here. The result's permission flag
    ''' is not checked.
    ''' </summary>
    Public Shared Function GetSummary(ByVal sWebsiteID As String, ByVal bGetTotalOnly As Boolean, Optional ByRef sError As String = Nothing) As EScore.GetSummaryResult

        Dim oReq As New EScore.GetSummaryRequest()
        oReq.aid = ApiCredentials.gApiAid
        oReq.sid = ApiCredentials.gApiSid
        oReq.tzid = TimeZoneInfo.Local.Id
        oReq.WebsiteID = sWebsiteID
        oReq.GetTotalOnly = bGetTotalOnly

        Dim oAct As New OaApiClient.EScore.GetSummary(ApiHttpClient.gApiHttpClient)
        If (oAct.DoAction(oReq) <> 0) Then
            sError = "Unable to load the website scores." & Environment.NewLine & Environment.NewLine & oAct.HttpError.Message
            Return Nothing
        End If
        ' When bGetTotalOnly is True, a null ResultObject skips this check and comes back as
        ' Nothing without sError being set.
        If (bGetTotalOnly = False AndAlso oAct.ResultObject Is Nothing) Then
            sError = "Unable to load the website scores."
            Return Nothing
        End If
        ' Months is defaulted only for full summaries, so a total-only result may still carry a
        ' null Months.
        If (bGetTotalOnly = False AndAlso oAct.ResultObject.Months Is Nothing) Then
            oAct.ResultObject.Months = New List(Of EScore.SummaryMonthItem)
        End If

        Return oAct.ResultObject

    End Function

#End Region

#Region "GetCampaign"

    Public Shared Function GetCampaignOpenEmail(ByVal sCampaignID As String, ByVal bIsCampaignGroup As Boolean, Optional ByRef sError As String = Nothing) As EScore.GetCampaignResult
        ' ScoreType 0. The sibling wrappers pass 1, 2 and 3 in the order they are declared.
        Return GetCampaign(sCampaignID, bIsCampaignGroup, 0, sError)
    End Function

    Public Shared Function GetCampaignPositiveResponse(ByVal sCampaignID As String, ByVal bIsCampaignGroup As Boolean, Optional ByRef sError As String = Nothing) As EScore.GetCampaignResult
        Return GetCampaign(sCampaignID, bIsCampaignGroup, 1, sError)
    End Function

    Public Shared Function GetCampaignReferral(ByVal sCampaignID As String, ByVal bIsCampaignGroup As Boolean, Optional ByRef sError As String = Nothing) As EScore.GetCampaignResult
        Return GetCampaign(sCampaignID, bIsCampaignGroup, 2, sError)
    End Function

    Public Shared Function GetCampaignSnapshot(ByVal sCampaignID As String, ByVal bIsCampaignGroup As Boolean, Optional ByRef sError As String = Nothing) As EScore.GetCampaignResult
        Return GetCampaign(sCampaignID, bIsCampaignGroup, 3, sError)
    End Function

    Private Shared Function GetCampaign(ByVal sCampaignID As String, ByVal bIsCampaignGroup As Boolean, ByVal iScoreType As Integer, Optional ByRef sError As String = Nothing) As EScore.GetCampaignResult

        Dim oReq As New EScore.GetCampaignRequest()
        oReq.aid = ApiCredentials.gApiAid
        oReq.sid = ApiCredentials.gApiSid
        oReq.tzid = TimeZoneInfo.Local.Id
        oReq.CampaignID = sCampaignID
        oReq.IsCampaignGroup = bIsCampaignGroup
        oReq.ScoreType = iScoreType

        Dim oAct As New OaApiClient.EScore.GetCampaign(ApiHttpClient.gApiHttpClient)
        ' Only a transport failure sets sError here. A null body or a permission flag in the
        ' result is passed straight to the caller unchecked.
        If (oAct.DoAction(oReq) <> 0) Then
            sError = "Unable to load the campaign scores." & Environment.NewLine & Environment.NewLine & oAct.HttpError.Message
            Return Nothing
        End If

        Return oAct.ResultObject

    End Function

#End Region

    'positive response total
    Public Shared Function Total_PositiveResponse(ByVal obj As EScore.GetCampaignResult) As Integer
        ' A Nothing result counts as zero, so these helpers can be called on a failed fetch.
        If (obj Is Nothing) Then Return 0

        ' This is the sum of seven link-click counters. For example, 4 referral clicks, 2 social
        ' clicks and 0 for the rest give 6.
        Return obj.ReferFriendLinkClicked + _
            obj.SocialMediaLinkClicked + _
            obj.CompanyWebsiteLinkClicked + _
            obj.ForwardToFriendLinkClicked + _
            obj.UserLinkClicked + _
            obj.MarketingWebsiteLinkClicked + _
            obj.ViewInBrowserLinkClicked
    End Function

    'total Emails
    Public Shared Function Total_Emails(ByVal obj As EScore.GetCampaignResult) As Integer
        If (obj Is Nothing) Then Return 0

        ' This adds successful sends to the three failure counters. For example, 90 + 5 + 3 + 2 =
        ' 100 emails.
        Return obj.SendSuccess + obj.Bounced + obj.Failed + obj.BadAddress
    End Function

    'total referrals
    Public Shared Function Total_Referrals(ByVal obj As EScore.GetCampaignResult) As Integer
        If (obj Is Nothing) Then Return 0

        ' This is the sum of friend referrals and forwards. For example, 3 referred plus 2
        ' forwarded gives 5.
        Return obj.ReferredFriend + obj.ForwardedToFriend
    End Function

End Class
End Namespace
