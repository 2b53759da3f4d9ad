/*
 * PermissionDeniedBase result with a new-group flag, the group's ID, name and description, their
 * max values, and a CampaignItem list.
 */
using System;
using System.Collections.Generic;

namespace DorvaZa.ECampaignGroup
{
    public class EditGetResult : PermissionDeniedBase
    {
        public Boolean IsNewCampaignGroup { get; set; }
        public string CampaignGroupID { get; set; }
        public string Name { get; set; }
        public string Description { get; set; }
        /// <summary>
        /// NameMax and DescriptionMax are ints left at zero unless assigned.
        /// </summary>
        public int NameMax { get; set; }
        public int DescriptionMax { get; set; }
        public List<CampaignItem> Campaigns { get; set; }
    }
}
