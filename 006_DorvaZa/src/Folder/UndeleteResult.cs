/*
 * Reply to a folder undelete with the folder's ID and name and a public-folder marker held as a
 * string.
 */
namespace DorvaZa.Folder
{
    public class UndeleteResult : PermissionDeniedBase
    {
        public string FolderID { get; set; } = string.Empty;

        public string FolderName { get; set; } = string.Empty;
        public string IsPublicFolder { get; set; } = string.Empty;
    }
}
