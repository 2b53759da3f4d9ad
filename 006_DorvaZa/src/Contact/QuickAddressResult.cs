/*
 * PermissionDeniedBase result returning the entry ID with a Text string.
 */
namespace DorvaZa.Contact
{
    public class QuickAddressResult : PermissionDeniedBase
    {
        public string EntryID { get; set; }
        public string Text { get; set; }
    }
}
