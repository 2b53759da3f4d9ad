/*
 * Names one website, by an ID that is empty by default, for deletion.
 */
namespace DorvaZa.EWebsite
{
    public class DeleteRequest : ApiRequest
    {
        public string WebsiteID { get; set; } = string.Empty;
    }
}
