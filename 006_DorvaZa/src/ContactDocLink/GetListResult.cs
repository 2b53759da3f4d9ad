/*
 * Document links for EntryID; the list is null until filled, not empty.
 */
using System.Collections.Generic;

namespace DorvaZa.ContactDocLink
{
	public class GetListResult : PermissionDeniedBase
	{
		public string EntryID { get; set; } = "";
		public List<ContactDocLinkItem> ContactDocLinks { get; set; } = null!;
	} // GetListResult
}
