/*
 * Independent on/off notification switches for a website, all false by default and grouped by the
 * Email_, OtherEmail_ and Website_ prefixes. Unlike the single-email NotifyItem, it has no
 * marketing website, social media or view-in-browser flags.
 */
namespace DorvaZa.EWebsite
{
    public class NotifyItem
    {
        public bool Email_UserLinkClicked { get; set; }
        public bool Email_CompanyLinkClicked { get; set; }
        public bool Email_ForwardToFriendLinkClicked { get; set; }
        public bool Email_ReferFriendLinkClicked { get; set; }
        public bool Email_PrivacyPolicyLinkClicked { get; set; }
        public bool Email_UnsubscribeLinkClicked { get; set; }
        public bool Email_ReportSpamLinkClicked { get; set; }
        public bool Email_Opened { get; set; }
        public bool OtherEmail_ForwardedEmail { get; set; }
        public bool OtherEmail_ReferredFriend { get; set; }
        public bool OtherEmail_ReportedSpam { get; set; }
        public bool Website_CompanyWebsiteVisited { get; set; }
        public bool Website_NewSubscriber { get; set; }
        public bool Website_Unsubscribed { get; set; }
        public bool Website_UnsubscribeEmailSent { get; set; }
    }
}
