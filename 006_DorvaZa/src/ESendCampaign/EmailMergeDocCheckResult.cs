/*
 * Reply to a merge document check. It echoes the ID and gives the document's deleted state, name,
 * subject, whether sending is allowed and the owner's name.
 */
namespace DorvaZa.ESendCampaign
{
    public class EmailMergeDocCheckResult : PermissionDeniedBase
    {
        public string EmailMergeDocID { get; set; } = string.Empty;
        public bool IsDeleted { get; set; }
        public string Name { get; set; } = string.Empty;
        public string Subject { get; set; } = string.Empty;

        public bool CanSend { get; set; }

        public string OwnerName { get; set; } = string.Empty;
    }
}
