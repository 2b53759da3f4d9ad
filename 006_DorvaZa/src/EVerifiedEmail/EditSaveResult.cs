/*
 * Reply to a verified email save, returning its ID with a saved flag.
 */
namespace DorvaZa.EVerifiedEmail
{
    public class EditSaveResult : PermissionDeniedBase
    {
        public string VerifiedEmailID { get; set; } = string.Empty;
        public bool IsSaved { get; set; }
    }
}
