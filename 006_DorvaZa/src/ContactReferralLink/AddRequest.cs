/*
 * Links a referring contact ID to a referred contact ID.
 */
namespace DorvaZa.ContactReferralLink
{
	public class AddRequest : ApiRequest
	{
		public string ReferredByEid { get; set; } = "";
		public string ReferredEid { get; set; } = "";
	} // AddRequest
}
