/*
 * Result for a list delete, reporting only whether it was saved.
 */
namespace DorvaZa.CalItemAppt
{
    public class DeleteListResult : PermissionDeniedBase
    {
        public bool IsSaved { get; set; }
    }
}
