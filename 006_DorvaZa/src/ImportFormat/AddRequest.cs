/*
 * Defines a new import format: numeric codes for the import type and file type, a name, a
 * skip-header flag, and field IDs kept in list order.
 */
using System.Collections.Generic;

namespace DorvaZa.ImportFormat
{
	public class AddRequest : ApiRequest
	{
		public int ImportType { get; set; }
		public string FormatName { get; set; }
		public int FileType { get; set; }
		public bool SkipHeader { get; set; }
		public List<string> FieldIDs { get; set; }

		public AddRequest()
		{
		}
	}
}
