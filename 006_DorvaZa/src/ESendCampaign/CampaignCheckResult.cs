/*
 * Reply to a campaign check. It echoes the campaign ID and reports the campaign's name, its
 * deleted and closed state, and whether sending is allowed. It also gives the owner's name and the
 * website, verified email and merge document IDs the campaign is tied to. The string fields start
 * empty rather than null.
 */
namespace DorvaZa.ESendCampaign
{
    public class CampaignCheckResult : PermissionDeniedBase
    {
        public string CampaignID { get; set; } = string.Empty;
        public bool IsDeleted { get; set; }
        public string Name { get; set; } = string.Empty;
        public bool StatusIsClosed { get; set; }

        public bool CanSend { get; set; }

        public string OwnerName { get; set; } = string.Empty;
        public string WebsiteID { get; set; } = string.Empty;
        public string VerifiedEmailID { get; set; } = string.Empty;
        public string EmailMergeDocID { get; set; } = string.Empty;
    }
}
