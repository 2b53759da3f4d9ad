/*
 * Reply that echoes the import type and lists folders as ID and name pairs; the list is null
 * unless set.
 */
using System.Collections.Generic;

namespace DorvaZa.ImportFolder
{
    public class GetListResult : PermissionDeniedBase
    {
		public int ImportType { get; set; } // 0 = Contacts
		public List<ImportFolderItem> Folders { get; set; }
	}

	public class ImportFolderItem
	{
		public string FolderID { get; set; } = string.Empty;
		public string FolderName { get; set; } = string.Empty;
	}
}
