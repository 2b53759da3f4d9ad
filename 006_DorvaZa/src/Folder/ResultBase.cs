/*
 * Abstract base that adds FolderID to PermissionDeniedBase; the folder create, delete and edit
 * replies derive from it.
 */
namespace DorvaZa.Folder
{
    public abstract class ResultBase : PermissionDeniedBase
    {
        public string FolderID { get; set; } = string.Empty;
    }
}
