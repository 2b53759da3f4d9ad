/*
 * Links one contact to several website folders, each given as a FolderItem.
 */
using System.Collections.Generic;

namespace DorvaZa.ContactWebsiteLink
{
	public class ContactAddRequest : ApiRequest
	{
		public string EntryID { get; set; } = "";
		public List<FolderItem> Folders { get; set; } = null!;
	} // ContactAddRequest
}
