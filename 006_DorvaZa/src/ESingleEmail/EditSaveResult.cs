/*
 * Reply to a notification settings save, holding only a saved flag on top of the permission
 * fields.
 */
namespace DorvaZa.ESingleEmail
{
    public class EditSaveResult : PermissionDeniedBase
    {
        public bool IsSaved { get; set; }
    }
}
