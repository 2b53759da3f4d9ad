/*
 * One category entry in cache lists: its ID, name, parent ID, deleted state and whether its link
 * can be edited.
 */
namespace DorvaZa.CatCache
{
    public class CacheItem
    {
        public string CatID { get; set; }
        public string Name { get; set; }
        public string ParentCatID { get; set; }
        public bool IsDeleted { get; set; }
        public bool CanEditLink { get; set; }
    }
}
