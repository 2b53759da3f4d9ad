/*
 * Sent emails for EntryID; the list stays null until assigned, not empty.
 */
using System.Collections.Generic;

namespace DorvaZa.ContactSentEmail
{
	public class GetListResult : PermissionDeniedBase
	{
		public string EntryID { get; set; } = "";
		public List<ContactSentEmailItem> ContactSentEmails { get; set; } = null!;
	} // GetListResult
}
