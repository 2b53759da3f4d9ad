/*
 * Short campaign group row holding an ID, a name and an IsHidden flag.
 */
using System;

namespace DorvaZa.ECampaignGroup
{
    public class ListItem
    {
        public string CampaignGroupID { get; set; }
        public string Name { get; set; }
        public Boolean IsHidden { get; set; }
    }
}
