/*
 * Reply to a verified email delete, echoing the ID with a saved flag.
 */
namespace DorvaZa.EVerifiedEmail
{
    public class DeleteResult : PermissionDeniedBase
    {
        public string VerifiedEmailID { get; set; } = string.Empty;
        public bool IsSaved { get; set; }
    }
}
