/*
 * Requests a new import folder with the given FolderName.
 */
namespace DorvaZa.ContactImport
{
	public class CreateImportFolderRequest : ApiRequest
	{
		public string FolderName { get; set; } = "";
	} // CreateImportFolderRequest
}
