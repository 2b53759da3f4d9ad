/*
 * Log-add result: whether the entry was saved, plus the permission flags.
 */
namespace DorvaZa.Log
{
    public class AddResult : PermissionDeniedBase
    {
        public bool IsSaved { get; set; }
    }
}
