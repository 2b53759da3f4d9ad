/*
 * Independent on/off notification switches, all false by default. The prefix groups them: Email_
 * for link clicks and opens on a sent email, OtherEmail_ for forwarding, referral and spam
 * reports, and Website_ for site visits and subscription changes.
 */
namespace DorvaZa.ESingleEmail
{
    public class NotifyItem
    {
        public bool Email_UserLinkClicked { get; set; }
        public bool Email_CompanyLinkClicked { get; set; }
        /// <summary>
        /// The marketing website, social media and view-in-browser flags exist only in this type
        /// and not in the EWebsite NotifyItem, so a field-for-field copy between the two types
        /// drops them.
        /// </summary>
        public bool Email_MarketingWebsiteLinkClicked { get; set; }
        public bool Email_ForwardToFriendLinkClicked { get; set; }
        public bool Email_ReferFriendLinkClicked { get; set; }
        public bool Email_SocialMediaLinkClicked { get; set; }
        public bool Email_PrivacyPolicyLinkClicked { get; set; }
        public bool Email_UnsubscribeLinkClicked { get; set; }
        public bool Email_ViewInBrowserLinkClicked { get; set; }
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
