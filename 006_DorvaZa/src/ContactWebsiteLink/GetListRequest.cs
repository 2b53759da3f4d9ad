/*
 * Lists the website links of the contact named by EntryID.
 */
namespace DorvaZa.ContactWebsiteLink
{
	public class GetListRequest : ApiRequest
	{
		public string EntryID { get; set; } = "";
	} // GetListRequest
}
