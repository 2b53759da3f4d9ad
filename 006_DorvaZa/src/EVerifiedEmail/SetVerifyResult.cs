/*
 * Reply to a verify-state change, echoing the ID with a saved flag.
 */
namespace DorvaZa.EVerifiedEmail
{
    public class SetVerifyResult : PermissionDeniedBase
    {
        public string VerifiedEmailID { get; set; } = string.Empty;
        public bool IsSaved { get; set; }
    }
}
