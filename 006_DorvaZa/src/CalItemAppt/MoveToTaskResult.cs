/*
 * Result pairing the source appointment ID with the created task ID and a saved flag.
 */
namespace DorvaZa.CalItemAppt
{
    public class MoveToTaskResult : PermissionDeniedBase
    {
        public string ApptID { get; set; }
        public string NewTaskID { get; set; }
        public bool IsSaved { get; set; }
    }
}
