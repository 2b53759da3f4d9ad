/*
 * Folder cache for one contact, echoing its EntryID, with permission flags.
 */
namespace DorvaZa.FolderCache
{
    public class CacheContactResult : PermissionDeniedBase
    {
        public string EntryID { get; set; }

        public Cache Cache { get; set; }
    }
}
