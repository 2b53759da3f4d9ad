/*
 * Echoes back the import type and returns its formats as ImportFormatItem entries.
 */
using DorvaZa.Settings;
using System.Collections.Generic;

namespace DorvaZa.ImportFormat
{
    public class GetListResult : PermissionDeniedBase
    {
		public int ImportType { get; set; }
		public List<ImportFormatItem> ImportFormats { get; set; }

		public GetListResult()
		{
		}
	}
}
