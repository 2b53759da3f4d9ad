/*
 * Names one website, by an ID that is empty by default, for a properties get call.
 */
namespace DorvaZa.EWebsite
{
    public class PropEditGetRequest : ApiRequest
    {
        public string WebsiteID { get; set; } = string.Empty;
    }
}
