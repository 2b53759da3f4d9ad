/*
 * ApiRequest payload with a Bootstrap4 flag, an entry ID and a panel ID.
 */
using System;

namespace DorvaZa.DashboardHtml
{
    public class GetCustomsRequest : ApiRequest
    {
        public Boolean Bootstrap4 { get; set; }
        public string EntryID { get; set; }
        public string PanelID { get; set; }
    }
}
