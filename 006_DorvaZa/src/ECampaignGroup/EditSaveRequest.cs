using System;
using System.Collections.Generic;

namespace DorvaZa.ECampaignGroup
{
    /// <summary>
    /// Saves a new or an existing group's name, description and the full list of its campaigns.
    /// </summary>
    public class EditSaveRequest : ApiRequest
    {
        public Boolean IsNewCampaignGroup { get; set; }
        public string CampaignGroupID { get; set; }
        public string Name { get; set; }
        public string Description { get; set; }
        public List<string> CampaignIDs { get; set; }
    }
}
