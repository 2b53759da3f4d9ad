namespace DorvaZa.FolderCache
{
    /// <summary>
    /// List under a folder; filled only when IncludeLists is requested.
    /// </summary>
    public class ListItem : ItemBase
    {
        public string ListID { get; set; }  // Only used in: FldMyList, MCList, etc.  Do not use it, use UniquID instead.
        public string ParentListID { get; set; }  // For future use.

        // Deleted lists are returned, if needed, this properties tells why they still exists.
        public bool IsDeleted { get; set; }
    }
}
