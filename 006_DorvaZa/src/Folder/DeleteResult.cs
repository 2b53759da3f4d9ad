/*
 * Adds nothing to ResultBase, so it returns only FolderID and the permission fields.
 */
namespace DorvaZa.Folder
{
    public class DeleteResult: ResultBase
    { }
}
