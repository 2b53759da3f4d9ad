/*
 * Result echoing the updated task ID and whether the update saved.
 */
namespace DorvaZa.CalItemTask
{
    public class UpdateResult : PermissionDeniedBase
    {
        public string TaskID { get; set; }
        public bool IsSaved { get; set; }
    }
}
