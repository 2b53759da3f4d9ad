/*
 * PermissionDeniedBase result echoing entry and user IDs, with a MyUserID value, an IsUserMe flag
 * and Html.
 */
using System;

namespace DorvaZa.DashboardHtml
{
    public class GetDataSheetResult : PermissionDeniedBase
    {
        public string EntryID { get; set; }
        public string UserID { get; set; }
        public string MyUserID { get; set; }
        public Boolean IsUserMe { get; set; }
        public string Html { get; set; }
    }
}
