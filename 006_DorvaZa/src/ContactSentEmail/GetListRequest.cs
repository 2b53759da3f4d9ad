/*
 * Lists the emails sent to a contact; IncludeDeleted defaults to false.
 */
namespace DorvaZa.ContactSentEmail
{
	public class GetListRequest : ApiRequest
	{
		public string EntryID { get; set; } = "";
		public bool IncludeDeleted { get; set; } = false;
	} // GetListRequest
}
