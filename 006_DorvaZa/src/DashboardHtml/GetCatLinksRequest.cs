/*
 * ApiRequest payload with a Bootstrap4 flag and an entry ID.
 */
using System;

namespace DorvaZa.DashboardHtml
{
    public class GetCatLinksRequest : ApiRequest
    {
        public Boolean Bootstrap4 { get; set; }
        public string EntryID { get; set; }
    }
}
