/*
 * Result listing deleted categories together with the list's UTC creation time and a
 * manage-categories flag.
 */
using System;
using System.Collections.Generic;

namespace DorvaZa.CatCache
{    
    public class DeletedListResult : PermissionDeniedBase
    {
        public DateTime CreateUTCDate { get; set; }
        public bool CanManageCats { get; set; }
        public List<DeletedItem> CatList { get; set; }
    }

    /// <summary>
    /// Deleted category entry that adds the deleting user's ID and name and the UTC delete time to
    /// the usual ID, name, parent and deleted fields.
    /// </summary>
    public class DeletedItem
    {
        public string CatID { get; set; }
        public string Name { get; set; }
        public string ParentCatID { get; set; }
        public bool IsDeleted { get; set; }
        public string DeleteUid { get; set; }
        public string DeleteUserName { get; set; }
        public DateTime DeleteUTCDate { get; set; }
    }
}
