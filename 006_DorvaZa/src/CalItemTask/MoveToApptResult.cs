/*
 * Result pairing the source task ID with the created appointment ID and a saved flag.
 */
namespace DorvaZa.CalItemTask
{
    public class MoveToApptResult : PermissionDeniedBase
    {
        public string TaskID { get; set; }
        public string NewApptID { get; set; }
        public bool IsSaved { get; set; }
    }
}
