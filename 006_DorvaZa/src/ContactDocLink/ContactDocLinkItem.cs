/*
 * One document link on a contact: record and entry IDs, a description, the file and the path, the
 * creator's name, and a creation time kept both in UTC and as a second DateTime.
 */
using System;

namespace DorvaZa.ContactDocLink
{
	public class ContactDocLinkItem
	{
		public string RecordID { get; set; } = "";
		public string EntryID { get; set; } = "";
		public string Description { get; set; } = "";
		public string DocFile { get; set; } = "";
		public string DocPath { get; set; } = "";
		public DateTime CreateDate { get; set; }
		public DateTime CreateUtcDate { get; set; }
		public string CreateUserName { get; set; } = "";
	} // ContactDocLinkItem
}
