/*
 * Folder-cache request: the shared options plus a flag for the All Contacts folder.
 */
namespace DorvaZa.FolderCache
{
    public class CacheListRequest : CacheRequestBase
    {
        public bool GetAllContactsFolder { get; set; }
    }
}
