/*
 * PermissionDeniedBase result echoing the entry ID, ShowLinks, ShowDetails and CSZFormat, with
 * Html and TitleBar strings.
 */
using System;

namespace DorvaZa.DashboardHtml
{
    public class GetContactInfoResult : PermissionDeniedBase
    {
        public string EntryID { get; set; }
        public Boolean ShowLinks { get; set; }
        public Boolean ShowDetails { get; set; }
        public string CSZFormat { get; set; }
        public string Html { get; set; }
        public string TitleBar { get; set; }
    }
}
