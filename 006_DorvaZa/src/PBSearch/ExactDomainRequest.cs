/*
 * Asks for contacts matching an email domain, capped by MaxCount.
 */
namespace DorvaZa.PBSearch
{
	public partial class ExactDomainRequest : ApiRequest
	{
        public int MaxCount { get; set; }
        public string EmailDomain { get; set; }
	}
}
