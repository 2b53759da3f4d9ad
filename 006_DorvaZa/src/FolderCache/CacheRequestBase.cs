namespace DorvaZa.FolderCache
{
    /// <summary>
    /// Shared switches for cache requests; each Get flag adds a root kind, each Include flag adds
    /// detail.
    /// </summary>
    public abstract class CacheRequestBase : ApiRequest
    {
        // Returns: My Phone Book info and folder list.
        public bool GetMyPB { get; set; }

        // Returns: My Phone Book folder list.
        public bool GetMyFolders { get; set; }

        // Returns: Proxy Phone Book user names and info.
        public bool GetProxyPB { get; set; }

        // Returns: Proxy Phone Book folder list.
        public bool GetProxyFolders { get; set; }

        // A proxy user's folders (and phone book user names) can be requested.
        // The main user implied in the aid, sid, is checked if they are allowed to proxy out folders or phone books.
        // If there are other permission constraints (users or folders) they may skip the requested user.
        // (Future implementation choice.)
        public string GetProxyFoldersUserID { get; set; }

        // Returns: Shared folder list of usernames.
        public bool GetSharedFolders { get; set; }

        // Returns: Public phone book user names and info.
        public bool GetPublicFolders { get; set; }


        // Returns: Usernames may be disabled, we ignore their root, but for the admin allow to return the disabled root.
        public bool IncludeInactiveProxies { get; set; }


        // Including these will significantly increase the return size if there are a lot of lists.
        public bool IncludeLists { get; set; }

        // Returns: Deleted folders and lists, these are deleted, not physically, and can be restored.
        public bool IncludeDeleted { get; set; }

        // Returns: Inactive folders and lists, these are marked not to be used.
        public bool IncludeInactiveFolderStatus { get; set; }

        // Returns: Folders marked as key folders.
        public bool IncludeKeyFolderStatus { get; set; }

        // Returns: Folders marked as mailing lists.
        public bool IncludeMailingListStatus { get; set; }
    }
}
