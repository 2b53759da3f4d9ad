/*
 * Lists the links of the contact named by EntryID.
 */
namespace DorvaZa.ContactLink
{
	public class GetListRequest : ApiRequest
	{
		public string EntryID { get; set; } = "";
	} // GetListRequest
}
