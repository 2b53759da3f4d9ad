/*
 * Reply to quick creation with the new campaign ID and a saved flag; CampaignID has no
 * initializer, so it stays null unless assigned.
 */
namespace DorvaZa.ESendCampaign
{
    public class CreateQuickResult: PermissionDeniedBase
    {
        public string CampaignID { get; set; }
        public bool IsSaved { get; set; }
    }
}
