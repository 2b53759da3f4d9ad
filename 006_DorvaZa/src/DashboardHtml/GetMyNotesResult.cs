/*
 * PermissionDeniedBase result returning the entry ID and an Html string.
 */
namespace DorvaZa.DashboardHtml
{
    public class GetMyNotesResult : PermissionDeniedBase
    {
        public string EntryID { get; set; }
        public string Html { get; set; }
    }
}
