/*
 * Shared by roots, folders and lists in the folder cache. It gives each item a name, a unique ID,
 * and Can flags for delete, search, contact-link edits, folder management, list creation and
 * property edits.
 */
namespace DorvaZa.FolderCache
{
    public abstract class ItemBase
    {
        public string Name { get; set; }

        public string UniqueID { get; set; }

        public bool CanDelete { get; set; }
        public bool CanSearch { get; set; }
        public bool CanEditContactLinks { get; set; }
        public bool CanManageFolders { get; set; }
        public bool CanCreateLists { get; set; }
        public bool CanEditProperties { get; set; }
    }
}
