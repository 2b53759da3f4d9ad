/*
 * PermissionDeniedBase result with a campaign group's name and description, creator and editor
 * IDs, names and dates, deleted and hidden flags, owner details, permission flags, a UserNameItem
 * list, rights entries and linked campaign names.
 */
using System;
using System.Collections.Generic;
using DorvaZa.UserName;

namespace DorvaZa.ECampaignGroup
{
    public class PropEditGetResult : PermissionDeniedBase
    {
        public string CampaignGroupID { get; set; }
        public string Name { get; set; }
        public string Description { get; set; }
        public string CreateUid { get; set; }
        public string CreateName { get; set; }
        public DateTime CreateUTCDate { get; set; }
        public string EditUid { get; set; }
        public string EditName { get; set; }
        public DateTime EditUTCDate { get; set; }

        public Boolean IsDeleted { get; set; }

        public Boolean IsOwnerMe { get; set; }
        public string OwnerName { get; set; }
        public Boolean CanEditOwner { get; set; }
        public Boolean CanSetRights { get; set; }
        public List<UserNameItem> Users { get; set; }

        /// <summary>
        /// IsHidden, OwnerUid, AllUserRights and UserRights match the names and types of the values
        /// PropEditSaveRequest carries.
        /// </summary>
        public Boolean IsHidden { get; set; }
        public string OwnerUid { get; set; }
        /// <summary>
        /// AllUserRights is a single RightsItem kept apart from the per-user UserRights list; both
        /// are null until assigned.
        /// </summary>
        public RightsItem AllUserRights { get; set; }
        public List<RightsItem> UserRights { get; set; }
        public List<string> LinkedCampaignNames { get; set; }
    }
}
