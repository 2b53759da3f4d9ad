/*
 * Result echoing the reminder ID with a flag for whether it saved.
 */
namespace DorvaZa.CalItemAppt
{
    public class DismissReminderResult : PermissionDeniedBase
    {
        public string ReminderID { get; set; }
        public bool IsSaved { get; set; }
    }
}
