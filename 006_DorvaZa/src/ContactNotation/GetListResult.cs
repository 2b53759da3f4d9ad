/*
 * Notations for EntryID as ContactNotationItem objects; the list stays null until assigned.
 */
using System.Collections.Generic;

namespace DorvaZa.ContactNotation
{
	public class GetListResult : PermissionDeniedBase
	{
		public string EntryID { get; set; } = "";
		public List<ContactNotationItem> ContactNotations { get; set; } = null!;
	} // GetListResult
}
