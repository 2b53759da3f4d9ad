/*
 * Result pairing the original appointment ID with the new one and a saved flag.
 */
namespace DorvaZa.CalItemAppt
{
    public class MoveResult : PermissionDeniedBase
    {
        public string ApptID { get; set; }
        public string NewApptID { get; set; }
        public bool IsSaved { get; set; }
    }
}
