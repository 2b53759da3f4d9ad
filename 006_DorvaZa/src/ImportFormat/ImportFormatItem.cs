/*
 * Stored form of an import format: the same members as AddRequest, plus the ImportID that
 * AddResult returns.
 */
using System.Collections.Generic;


namespace DorvaZa.ImportFormat
{
	public class ImportFormatItem
	{
		public string ImportID { get; set; }
		public int ImportType { get; set; }
		public string FormatName { get; set; }
		public int FileType { get; set; }
		public bool SkipHeader { get; set; }
		public List<string> FieldIDs { get; set; }

		public ImportFormatItem()
		{
		}
	}
}
