/*
 * Asks for contacts by WebsiteUrl, capped by MaxCount, with an option to match containing URLs.
 */
namespace DorvaZa.PBSearch
{
	public partial class ExactWebsiteRequest : ApiRequest
    {
        public int MaxCount { get; set; }
        public string WebsiteUrl { get; set; }
        public bool DoContainingWebsiteUrl { get; set; }
	}
}
