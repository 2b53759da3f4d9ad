/*
 * Result pairing the original task ID with the new task ID and a saved flag.
 */
namespace DorvaZa.CalItemTask
{
    public class MoveResult : PermissionDeniedBase
    {
        public string TaskID { get; set; }
        public string NewTaskID { get; set; }
        public bool IsSaved { get; set; }
    }
}
