/*
 * Result echoing the task ID, a deleted flag and the formatted text.
 */
namespace DorvaZa.CalItemTask
{
    public class FormatAsTextResult : PermissionDeniedBase
    {
        public string TaskID { get; set; }
        public bool IsDeleted { get; set; }
        public string FormattedText { get; set; }
    }
}
