/*
 * Reply to a properties save, echoing the verified email ID with a saved flag.
 */
namespace DorvaZa.EVerifiedEmail
{
    public class PropEditSaveResult : PermissionDeniedBase
    {
        public string VerifiedEmailID { get; set; } = string.Empty;
        public bool IsSaved { get; set; }
    }
}
