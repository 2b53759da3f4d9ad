using System;

namespace DorvaZa.ContactNotation
{
	/// <summary>
	/// One notation of a contact, with its author and its create time in UTC.
	/// </summary>
	public class ContactNotationItem
	{
		public string RecordID { get; set; } = "";
		public string Description { get; set; } = "";
		public DateTime CreateUtcDate { get; set; }
		public string CreateUserName { get; set; } = "";
	} // ContactNotationItem
}
