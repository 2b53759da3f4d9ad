/*
 * Result echoing the repeat ID, a saved flag and the restored first appointment ID.
 */
namespace DorvaZa.CalRepeat
{
    public class UndoResult : PermissionDeniedBase
    {
        public string RepeatID { get; set; }
        public bool IsSaved { get; set; }
        public string RestoredFirstApptID { get; set; }
    }
}
