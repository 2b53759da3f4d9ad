using System.Collections.Generic;

namespace DorvaZa.FolderCache
{
    /// <summary>
    /// Top-level node; exactly which Is flag is set tells what kind of root it is.
    /// </summary>
    public class RootItem : ItemBase
    {
        // If the root is my phone book, user names and folders.
        public bool IsMyPB { get; set; }
        public bool IsMyFolders { get; set; }

        // If the root is a proxy phone book, user names and folders.
        public bool IsProxyPB { get; set; }
        public bool IsProxyFolders { get; set; }

        // If the root is a folder shared by usernames, user names and folders.
        public bool IsSharedFolders { get; set; }

        // If the root is Public names and folders.
        public bool IsPublicFolders { get; set; }

        // If the root is All Contacts, it has its own root folder for this.
        public bool IsAllContacts { get; set; }

        // If the root is phone book, folders or user, user ID, no longer used, null or empty.
        public string UserID { get; set; }

        // True, if the username, or proxy user ID is inactive.
        public bool IsInactive { get; set; }

        // False if it is folder level root like IsAllContacts = true, any root that is used to add subfolders.
        public bool CanHaveFolders { get; set; }

        /// <summary>
        /// Child folders under this root; empty when CanHaveFolders is false.
        /// </summary>
        public List<FolderItem> Folders { get; set; }
    }
}
