/*
 * PermissionDeniedBase result echoing the CampaignGroupID with an IsSaved flag.
 */
using System;

namespace DorvaZa.ECampaignGroup
{
    public class DeleteResult : PermissionDeniedBase
    {
        public string CampaignGroupID { get; set; }
        public Boolean IsSaved { get; set; }
    }
}
