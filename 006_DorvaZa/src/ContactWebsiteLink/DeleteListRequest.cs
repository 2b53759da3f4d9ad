/*
 * Removes many contacts, by EntryIDs, from one website and folder type; EntryIDs starts null.
 */
using System.Collections.Generic;

namespace DorvaZa.ContactWebsiteLink
{
	public class DeleteListRequest : ApiRequest
	{
		public string WebsiteID { get; set; } = "";
		// 0 = Customer, 1 = Board
		public int FolderType { get; set; } = 0;
		public List<string> EntryIDs { get; set; } = null!;
	} // DeleteListRequest
}
