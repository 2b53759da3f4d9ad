using System.Collections.Generic;

namespace DorvaZa.ContactFolderLinks
{
    /// <summary>
    /// Several outcomes can be set at once; denied folders are listed by unique ID.
    /// </summary>
    public class UpdateResult
    {
        // This is an echo from the request (same value).
        public string EntryID { get; set; }

        // Successful update or already added/removed.
        public bool IsChanged { get; set; }

        // This session does not have permission to perform the action.
        public bool PermissionDenied { get; set; }

        // One of the folders was not allowed, they are listed.
        public bool FolderDenied { get; set; }
        /// <summary>
        /// Filled when FolderDenied is true.
        /// </summary>
        public List<string> DeniedFolderUniqueIDs { get; set; }
    }
}
