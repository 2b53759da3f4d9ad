/*
 * Names a website to edit, with a flag marking a new one.
 */
namespace DorvaZa.EWebsite
{
    public class EditGetRequest : ApiRequest
    {
		public string WebsiteID { get; set; } = string.Empty;
		public bool IsNewWebsite { get; set; }
    }
}
