/*
 * Adds a notation with a description to the contact named by EntryID.
 */
namespace DorvaZa.ContactNotation
{
	public class AddRequest : ApiRequest
	{
		public string EntryID { get; set; } = "";
		public string Description { get; set; } = "";
	} // AddRequest
}
