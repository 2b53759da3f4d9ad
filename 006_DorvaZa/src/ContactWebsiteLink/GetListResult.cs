/*
 * Website links for EntryID; the list stays null until assigned, not empty.
 */
using System.Collections.Generic;

namespace DorvaZa.ContactWebsiteLink
{
	public class GetListResult : PermissionDeniedBase
	{
		public string EntryID { get; set; } = "";
		public List<ContactWebsiteLinkItem> ContactWebsiteLinks { get; set; } = null!;
	} // GetListResult
}
