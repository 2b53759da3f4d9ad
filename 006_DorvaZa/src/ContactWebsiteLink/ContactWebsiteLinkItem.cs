/*
 * One website link for a contact: the website ID and name, hidden and edit flags, FolderType both
 * as an int and as a string, and creation times.
 */
using System;

namespace DorvaZa.ContactWebsiteLink
{
	public class ContactWebsiteLinkItem
	{
		public string EntryID { get; set; } = "";
		public string WebsiteID { get; set; } = "";
		public string WebsiteName { get; set; } = "";
		public bool IsHidden { get; set; } = false;
		public bool CanEdit { get; set; } = false;
		public int FolderType { get; set; } = 0;
		public string FolderTypeString { get; set; } = "";
		public DateTime CreateUTCDate { get; set; }
		public DateTime CreateDate { get; set; }
	} // ContactWebsiteLinkItem
}
