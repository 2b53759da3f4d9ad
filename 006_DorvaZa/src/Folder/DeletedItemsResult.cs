/*
 * Reply listing deleted folders for the requested day range. Each DeletedItem names the folder and
 * the root it sits under, with that root's numeric type. It also records who deleted the folder,
 * by ID and name, and the UTC time.
 */
using System;
using System.Collections.Generic;

namespace DorvaZa.Folder
{
    public class DeletedItemsResult : PermissionDeniedBase
    {
        public int DaysBack { get; set; }
        public List<DeletedItem> Folders { get; set; }
    }

    public class DeletedItem
    {
        public string RootID { get; set; } = string.Empty;
        public int RootType { get; set; } // e.g. 5
        public string RootName { get; set; } = string.Empty;
        public string FolderID { get; set; } = string.Empty;
        public string FolderName { get; set; } = string.Empty;

        public string DeleteUid { get; set; } = string.Empty;
        public string DeleteUserName { get; set; } = string.Empty;
        public DateTime DeleteUTCDate { get; set; }
    }
}
