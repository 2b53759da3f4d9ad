using System.Collections.Generic;

namespace DorvaZa.FolderCache
{
    /// <summary>
    /// Folder node; the Is flags are filled only when the matching Include flag is requested.
    /// </summary>
    public class FolderItem : ItemBase
    {
        public string FolderID { get; set; }  // Only used in: FldMyFolder or FldMyPB.  Do not use it, use UniquID instead.
        /// <summary>
        /// Set only when inactive folders are requested; see IncludeInactiveFolderStatus.
        /// </summary>
        public bool IsInactive { get; set; }

        // Deleted folders are returned, if needed, these properties tell why they still exist.
        public bool IsDeleted { get; set; }

        // Our system should not allow these to be toggled to true, but we shouldn't outright prevent it, we just check for it.
        public bool IsKeyFolderCompany { get; set; }
        /// <summary>
        /// The company and user variants are separate flags, so one folder can carry both.
        /// </summary>
        public bool IsKeyFolderUser { get; set; }
        public bool IsMailingListCompany { get; set; }
        public bool IsMailingListUser { get; set; }

        // For future use.  Cache might allow a shared folder in major folders (if they are inactive).  This cache doesn't know,
        // and shouldn't know if that (sharing) is possible.
        public bool IsShared { get; set; }

        // Multiple lists for future development.
        public List<ListItem> Lists { get; set; }
    }
}
