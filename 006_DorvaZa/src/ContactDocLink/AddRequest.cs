/*
 * Adds a document link to a contact, with the path and the file given separately, plus a
 * description.
 */
namespace DorvaZa.ContactDocLink
{
	public class AddRequest : ApiRequest
	{
		public string EntryID { get; set; } = "";
		public string DocPath { get; set; } = "";
		public string DocFile { get; set; } = "";
		public string Description { get; set; } = "";
	} // AddRequest
}
