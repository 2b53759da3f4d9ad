/*
 * ApiRequest payload carrying a single CampaignGroupID.
 */
namespace DorvaZa.ECampaignGroup
{
    public class DeleteRequest : ApiRequest
    {
        public string CampaignGroupID { get; set; }
    }
}
