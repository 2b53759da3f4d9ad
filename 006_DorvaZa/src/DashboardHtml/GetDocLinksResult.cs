/*
 * PermissionDeniedBase result echoing the entry ID and SortNewestFirst, plus an Html string.
 */
using System;

namespace DorvaZa.DashboardHtml
{
    public class GetDocLinksResult : PermissionDeniedBase
    {
        public string EntryID { get; set; }
        public Boolean SortNewestFirst { get; set; }
        public string Html { get; set; }
    }
}
