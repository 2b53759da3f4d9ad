/*
 * Carries one website ID, empty by default, for a website check call.
 */
namespace DorvaZa.ESendCampaign
{
    public class WebsiteCheckRequest : ApiRequest
    {
        public string WebsiteID { get; set; } = string.Empty;
    }
}
