/*
 * Result echoing the snoozed reminder ID and whether the change saved.
 */
namespace DorvaZa.CalItemAppt
{
    public class SnoozeReminderResult : PermissionDeniedBase
    {
        public string ReminderID { get; set; }
        public bool IsSaved { get; set; }
    }
}
