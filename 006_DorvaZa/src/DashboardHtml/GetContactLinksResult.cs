/*
 * PermissionDeniedBase result returning the entry ID and an Html string.
 */
namespace DorvaZa.DashboardHtml
{
    public class GetContactLinksResult : PermissionDeniedBase
    {
        public string EntryID { get; set; }
        public string Html { get; set; }
    }
}
