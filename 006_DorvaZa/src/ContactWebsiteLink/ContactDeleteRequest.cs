/*
 * Removes one contact's website folder links, with a FolderType of its own alongside the
 * FolderType in each FolderItem.
 */
using System.Collections.Generic;

namespace DorvaZa.ContactWebsiteLink
{
	public class ContactDeleteRequest : ApiRequest
	{
		public string EntryID { get; set; } = "";
		// 0 = Customer, 1 = Board
		public int FolderType { get; set; } = 0;
		public List<FolderItem> Folders { get; set; } = null!;
	} // ContactDeleteRequest
}
