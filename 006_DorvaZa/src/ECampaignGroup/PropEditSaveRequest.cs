/*
 * ApiRequest payload for one campaign group with three Save flags, each grouped with its values:
 * hidden, owner and rights.
 */
using System;
using System.Collections.Generic;

namespace DorvaZa.ECampaignGroup
{
    public class PropEditSaveRequest : ApiRequest
    {
        public string CampaignGroupID { get; set; }

        /// <summary>
        /// Each Save flag is its own Boolean defaulting to false, set independently of whether its
        /// values are filled.
        /// </summary>
        public Boolean SaveHidden { get; set; }
        public Boolean IsHidden { get; set; }

        public Boolean SaveOwner { get; set; }
        public string OwnerUid { get; set; }

        public Boolean SaveRights { get; set; }
        public RightsItem AllUserRights { get; set; }
        public List<RightsItem> UserRights { get; set; }
    }
}
