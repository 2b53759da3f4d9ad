/*
 * Reply to a save-log call with the campaign ID, the new log entry ID and a saved marker held as a
 * string.
 */
namespace DorvaZa.ESendCampaign
{
    public class SaveLogResult : PermissionDeniedBase
    {
        public string CampaignID { get; set; } = string.Empty;
        public string CampaignLogID { get; set; } = string.Empty;
        public string IsSaved { get; set; } = string.Empty;
    }
}
