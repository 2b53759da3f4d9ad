/*
 * Names one website, by an ID that is empty by default, for undelete.
 */
namespace DorvaZa.EWebsite
{
    public class UndeleteRequest : ApiRequest
    {
        public string WebsiteID { get; set; } = string.Empty;
    }
}
