/*
 * PermissionDeniedBase result echoing entry and user IDs, a MyUserID value, IsUserMe and
 * Show24HourClock flags, and an Html string.
 */
using System;

namespace DorvaZa.DashboardHtml
{
    public class GetCalendarResult : PermissionDeniedBase
    {
        public string EntryID { get; set; }
        public string UserID { get; set; }
        public string MyUserID { get; set; }
        public Boolean IsUserMe { get; set; }
        public Boolean Show24HourClock { get; set; }
        public string Html { get; set; }
    }
}
