/*
 * ApiRequest payload with a Bootstrap4 flag, an entry ID and SortNewestFirst.
 */
using System;

namespace DorvaZa.DashboardHtml
{
    public class GetLogsRequest : ApiRequest
    {
        public Boolean Bootstrap4 { get; set; }
        public string EntryID { get; set; }
        public Boolean SortNewestFirst { get; set; }
    }
}
