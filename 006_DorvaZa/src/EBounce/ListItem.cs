/*
 * Bounce row with bounce and sent-email IDs, an error message and a BounceUTCDate.
 */
namespace DorvaZa.EBounce
{
    public class ListItem
    {
        public string BounceID { get; set; }
        public string SentEmailID { get; set; }
        public string ErrorMessage { get; set; }
        public System.DateTime BounceUTCDate { get; set; }
    }
}
