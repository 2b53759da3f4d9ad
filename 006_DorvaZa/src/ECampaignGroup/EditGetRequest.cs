/*
 * ApiRequest payload with a CampaignGroupID and an IsNewCampaignGroup flag.
 */
using System;

namespace DorvaZa.ECampaignGroup
{
    public class EditGetRequest : ApiRequest
    {
        public string CampaignGroupID { get; set; }
        public Boolean IsNewCampaignGroup { get; set; }
    }
}
