/*
 * Result echoing the appointment ID, a deleted flag and the formatted text.
 */
namespace DorvaZa.CalItemAppt
{
    public class FormatAsTextResult : PermissionDeniedBase
    {
        public string ApptID { get; set; }
        public bool IsDeleted { get; set; }
        public string FormattedText { get; set; }
    }
}
