/*
 * Lists a contact's document links; SortNewestFirst defaults to false.
 */
namespace DorvaZa.ContactDocLink
{
	public class GetListRequest : ApiRequest
	{
		public string EntryID { get; set; } = "";
		public bool SortNewestFirst { get; set; } = false;
	} // GetListRequest
}
