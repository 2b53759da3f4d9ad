/*
 * Carries one campaign ID, empty rather than null by default, for a campaign check call.
 */
namespace DorvaZa.ESendCampaign
{
    public class CampaignCheckRequest : ApiRequest
    {
        public string CampaignID { get; set; } = string.Empty;
    }
}
