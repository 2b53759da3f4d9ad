/*
 * Campaign group row with ID, name, hidden and deleted flags, edit, create and delete dates, owner
 * details and three permission flags.
 */
using System;

namespace DorvaZa.ECampaignGroup
{
    public class ConsoleItem
    {
        public string CampaignGroupID { get; set; }
        public string Name { get; set; }
        public Boolean IsHidden { get; set; }
        public DateTime EditUTCDate { get; set; }
        public DateTime CreateUTCDate { get; set; }
        public Boolean IsDeleted { get; set; }
        /// <summary>
        /// DateTime is a struct, so DeleteUTCDate is DateTime.MinValue, not null, when never
        /// assigned, even for rows not deleted.
        /// </summary>
        public DateTime DeleteUTCDate { get; set; }

        public Boolean IsOwnerMe { get; set; }
        public string OwnerUid { get; set; }
        public string OwnerName { get; set; }

        public Boolean CanDelete { get; set; }
        public Boolean CanEdit { get; set; }
        public Boolean CanSetRights { get; set; }
    }
}
