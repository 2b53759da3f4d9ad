/*
 * Reply to a website check. It echoes the ID and gives the website's deleted state, name, whether
 * sending is allowed and the owner's name.
 */
namespace DorvaZa.ESendCampaign
{
    public class WebsiteCheckResult : PermissionDeniedBase
    {
        public string WebsiteID { get; set; } = string.Empty;
        public bool IsDeleted { get; set; }
        public string Name { get; set; } = string.Empty;

        public bool CanSend { get; set; }

        public string OwnerName { get; set; } = string.Empty;
    }
}
