/*
 * A link between two contacts, holding both raw IDs, EntryIDA and EntryIDB, as well as EntryID and
 * LinkedEntryID, with the linked contact's name, a description, the creator's name and creation
 * times.
 */
using System;

namespace DorvaZa.ContactLink
{
	public class ContactLinkItem
	{
		public string RecordID { get; set; } = "";
		public string EntryIDA { get; set; } = "";
		public string EntryIDB { get; set; } = "";
		public string EntryID { get; set; } = "";
		public string LinkedEntryID { get; set; } = "";
		public string LinkedContactName { get; set; } = "";
		public string Description { get; set; } = "";
		public DateTime CreateUtcDate { get; set; }
		public DateTime CreateDate { get; set; }
		public string CreateUserName { get; set; } = "";
	} // ContactLinkItem
}
