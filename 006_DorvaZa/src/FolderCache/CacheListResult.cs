/*
 * Folder-cache result that holds only the cache, with no echo or permission flags.
 */
namespace DorvaZa.FolderCache
{
    public class CacheListResult
    {
        public Cache Cache { get; set; }
    }
}
