/*
 * ApiRequest payload with a user ID, an int UserAccess value and a DeletedOnly flag.
 */
using System;

namespace DorvaZa.ECampaignGroup
{
    public class GetListRequest : ApiRequest
    {
        public string UserID { get; set; }
        public int UserAccess { get; set; }
        public Boolean DeletedOnly { get; set; }
    }
}
