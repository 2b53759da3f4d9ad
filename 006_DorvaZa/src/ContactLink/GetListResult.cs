/*
 * Contact links for EntryID; the list stays null until assigned.
 */
using System.Collections.Generic;

namespace DorvaZa.ContactLink
{
	public class GetListResult : PermissionDeniedBase
	{
		public string EntryID { get; set; } = "";
		public List<ContactLinkItem> ContactLinks { get; set; } = null!;
	} // GetListResult
}
