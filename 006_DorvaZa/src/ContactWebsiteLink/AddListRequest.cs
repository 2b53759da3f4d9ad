/*
 * Links many contacts, by EntryIDs, to one website and folder type; EntryIDs starts null.
 */
using System.Collections.Generic;

namespace DorvaZa.ContactWebsiteLink
{
	public class AddListRequest : ApiRequest
	{
		public string WebsiteID { get; set; } = "";
		// 0 = Customer, 1 = Board
		public int FolderType { get; set; } = 0;
		public List<string> EntryIDs { get; set; } = null!;
	} // AddListRequest
}
