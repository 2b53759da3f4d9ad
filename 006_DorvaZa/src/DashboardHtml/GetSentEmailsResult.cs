/*
 * PermissionDeniedBase result echoing the entry ID and IncludeDeleted, plus an Html string.
 */
using System;

namespace DorvaZa.DashboardHtml
{
    public class GetSentEmailsResult : PermissionDeniedBase
    {
        public string EntryID { get; set; }
        public Boolean IncludeDeleted { get; set; }
        public string Html { get; set; }
    }
}
