/*
 * Result reporting only whether the listed contacts' access change saved.
 */
namespace DorvaZa.ContactAccess
{
    public class SetListResult : PermissionDeniedBase
    {
        public bool IsSaved { get; set; }
    }
}
