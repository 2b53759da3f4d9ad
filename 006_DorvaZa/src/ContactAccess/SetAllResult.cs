/*
 * Result reporting only whether the set-all contact access change saved.
 */
namespace DorvaZa.ContactAccess
{
    public class SetAllResult : PermissionDeniedBase
    {
        public bool IsSaved { get; set; }
    }
}
