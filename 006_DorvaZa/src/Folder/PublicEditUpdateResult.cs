/*
 * Adds nothing to ResultBase and returns the folder ID with the permission fields.
 */
namespace DorvaZa.Folder
{
    public class PublicEditUpdateResult : ResultBase
    {
    }
}
