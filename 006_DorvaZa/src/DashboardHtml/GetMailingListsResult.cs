/*
 * PermissionDeniedBase result returning the entry ID and an Html string.
 */
namespace DorvaZa.DashboardHtml
{
    public class GetMailingListsResult : PermissionDeniedBase
    {
        public string EntryID { get; set; }
        public string Html { get; set; }
    }
}
