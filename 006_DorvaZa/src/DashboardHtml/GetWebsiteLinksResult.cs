/*
 * PermissionDeniedBase result echoing the entry ID and ShowInactive, plus an Html string.
 */
using System;

namespace DorvaZa.DashboardHtml
{
    public class GetWebsiteLinksResult : PermissionDeniedBase
    {
        public string EntryID { get; set; }
        public Boolean ShowInactive { get; set; }
        public string Html { get; set; }
    }
}
