/*
 * Reports whether the folder was created, with its new ID and its name.
 */
namespace DorvaZa.ContactImport
{
	public class CreateImportFolderResult : PermissionDeniedBase
	{
		public bool IsCreated { get; set; } = false;
		public string FolderID { get; set; } = "";
		public string FolderName { get; set; } = "";
	} // CreateImportFolderResult
}
