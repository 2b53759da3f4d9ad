/*
 * Folder-cache request for one contact: the shared cache options plus its EntryID.
 */
namespace DorvaZa.FolderCache
{
    public class CacheContactRequest : CacheRequestBase
    {
        public string EntryID { get; set; }
    }
}
