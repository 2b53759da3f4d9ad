/*
 * PermissionDeniedBase result echoing entry and panel IDs with an Html string.
 */
namespace DorvaZa.DashboardHtml
{
    public class GetCustomsResult : PermissionDeniedBase
    {
        public string EntryID { get; set; }
        public string PanelID { get; set; }
        public string Html { get; set; }
    }
}
