/*
 * ApiRequest payload with a Bootstrap4 flag, an entry ID and a ShowInactive flag.
 */
using System;

namespace DorvaZa.DashboardHtml
{
    public class GetWebsiteLinksRequest : ApiRequest
    {
        public Boolean Bootstrap4 { get; set; }
        public string EntryID { get; set; }
        public Boolean ShowInactive { get; set; }
    }
}
