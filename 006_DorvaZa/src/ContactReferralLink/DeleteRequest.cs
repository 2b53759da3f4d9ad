/*
 * Deletes a referral link given only its RecordID.
 */
namespace DorvaZa.ContactReferralLink
{
	public class DeleteRequest : ApiRequest
	{
		public string RecordID { get; set; } = "";
	} // DeleteRequest;
}
