/*
 * One row of the website console. It holds the website's ID, name and hidden state, its edit,
 * create and delete times, ownership, and the delete, edit and rights flags shown for that row.
 */
using System;

namespace DorvaZa.EWebsite
{
    public class ConsoleItem
    {
        public string WebsiteID { get; set; } = string.Empty;
        public string Name { get; set; } = string.Empty;
        public bool IsHidden { get; set; }
        public DateTime EditUTCDate { get; set; }
        public DateTime CreateUTCDate { get; set; }

        public bool IsDeleted { get; set; }
        /// <summary>
        /// DateTime can't be null, so an unset value reads as DateTime.MinValue; check IsDeleted
        /// before relying on it.
        /// </summary>
        public DateTime DeleteUTCDate { get; set; }

        public bool IsOwnerMe { get; set; }
        public string OwnerUid { get; set; } = string.Empty;
        public string OwnerName { get; set; } = string.Empty;

        public bool CanDelete { get; set; }
        public bool CanEdit { get; set; }
        public bool CanSetRights { get; set; } //a.k.a. CanEditRights
    }
}
