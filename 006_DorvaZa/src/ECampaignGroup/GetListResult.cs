/*
 * PermissionDeniedBase result repeating the user ID, UserAccess and DeletedOnly values, with a
 * list of ListItem rows.
 */
using System;
using System.Collections.Generic;

namespace DorvaZa.ECampaignGroup
{
    public class GetListResult : PermissionDeniedBase
    {
        public string UserID { get; set; }
        public int UserAccess { get; set; }
        public Boolean DeletedOnly { get; set; }
        public List<ListItem> CampaignGroups { get; set; }
    }
}
