/*
 * ApiRequest payload carrying a single CampaignGroupID.
 */
namespace DorvaZa.ECampaignGroup
{
    public class UndeleteRequest : ApiRequest
    {
        public string CampaignGroupID { get; set; }
    }
}
