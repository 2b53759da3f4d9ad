/*
 * Lists a contact's referral links; IncludeDeleted defaults to false.
 */
namespace DorvaZa.ContactReferralLink
{
	public class GetListRequest : ApiRequest
	{
		public string EntryID { get; set; } = "";
		public bool IncludeDeleted { get; set; } = false;
	} // GetListRequest
}
