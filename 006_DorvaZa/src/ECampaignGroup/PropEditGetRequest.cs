/*
 * ApiRequest payload carrying a single CampaignGroupID.
 */
namespace DorvaZa.ECampaignGroup
{
    public class PropEditGetRequest : ApiRequest
    {
        public string CampaignGroupID { get; set; }
    }
}
