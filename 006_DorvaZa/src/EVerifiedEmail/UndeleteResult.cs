/*
 * Reply to a verified email undelete, echoing the ID with a saved flag.
 */
namespace DorvaZa.EVerifiedEmail
{
    public class UndeleteResult : PermissionDeniedBase
    {
        public string VerifiedEmailID { get; set; } = string.Empty;
        public bool IsSaved { get; set; }
    }
}
