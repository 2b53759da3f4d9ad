/*
 * Returns one exported row as strings for EntryID; Values starts null.
 */
using System.Collections.Generic;

namespace DorvaZa.ContactExport
{
	public class DoExportResult : PermissionDeniedBase
	{
		public string EntryID { get; set; } = "";
		public List<string> Values { get; set; } = null!;
	} // DoExportResult
}
