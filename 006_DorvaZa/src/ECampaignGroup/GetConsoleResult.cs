/*
 * PermissionDeniedBase result repeating the user ID, UserAccess and DeletedOnly values, adding a
 * CanViewAll flag and a ConsoleItem list.
 */
using System;
using System.Collections.Generic;

namespace DorvaZa.ECampaignGroup
{
    public class GetConsoleResult : PermissionDeniedBase
    {
        public string UserID { get; set; }
        public int UserAccess { get; set; }
        public Boolean DeletedOnly { get; set; }
        public Boolean CanViewAll { get; set; }
        public List<ConsoleItem> CampaignGroups { get; set; }
    }
}
