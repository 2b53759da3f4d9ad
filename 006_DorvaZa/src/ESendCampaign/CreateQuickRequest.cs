/*
 * Input for creating a campaign in one step. It takes the name, description, goal and next action,
 * a contact name format code, and the website, verified email and merge document IDs to use. It
 * also carries a flag for notification on email open and a flag for all-users view.
 */
namespace DorvaZa.ESendCampaign
{
    public class CreateQuickRequest :ApiRequest
    {
        // *** From the name / description modal
        public string Name { get; set; } = string.Empty;
        public string Description { get; set; } = string.Empty;
        public string Goal { get; set; } = string.Empty;
        public string NextAction { get; set; } = string.Empty;
        // ***

        public int ContactNameFormat { get; set; }
        public string WebsiteID { get; set; } = string.Empty;
        public string VerifiedEmailID { get; set; } = string.Empty;
        public string EmailMergeDocID { get; set; } = string.Empty;
        public bool NotifyOnOpenEmail { get; set; }

        // Should only be true for Admins
        public bool SetAllUsersView { get; set; }
    }
}
