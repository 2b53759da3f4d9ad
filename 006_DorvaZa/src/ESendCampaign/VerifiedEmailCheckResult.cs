/*
 * Reply to a verified email check. It echoes the ID and gives the deleted state, address, display
 * name and owner's name. IsVerified and CanSend are separate flags, so each must be read on its
 * own.
 */
namespace DorvaZa.ESendCampaign
{
    public class VerifiedEmailCheckResult : PermissionDeniedBase
    {
        public string VerifiedEmailID { get; set; } = string.Empty;
        public bool IsDeleted { get; set; }
        public string EmailAddress { get; set; } = string.Empty;
        public string EmailName { get; set; } = string.Empty;

        public bool IsVerified { get; set; }

        public bool CanSend { get; set; }

        public string OwnerName { get; set; } = string.Empty;
    }
}
