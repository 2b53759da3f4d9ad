/*
 * One log entry: IDs, a description, an integer LogType, the creator's name, and a creation time
 * kept in UTC and as a second DateTime.
 */
using System;

namespace DorvaZa.ContactLog
{
	public class ContactLogItem
	{
		public string RecordID { get; set; } = "";
		public string EntryID { get; set; } = "";
		public string Description { get; set; } = "";
		public int LogType { get; set; } = 0;
		public DateTime CreateDate { get; set; }
		public DateTime CreateUtcDate { get; set; }
		public string CreateUserName { get; set; } = "";
	} // ContactLogItem
}
