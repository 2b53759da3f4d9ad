/*
 * Log entries for EntryID; the list stays null until assigned.
 */
using System.Collections.Generic;

namespace DorvaZa.ContactLog
{
	public class GetListResult : PermissionDeniedBase
	{
		public string EntryID { get; set; } = "";
		public List<ContactLogItem> ContactLogs { get; set; } = null!;
	} // GetListResult
}
