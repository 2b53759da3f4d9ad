/*
 * Sets the verified state of one verified email to the given flag value.
 */
namespace DorvaZa.EVerifiedEmail
{
    public class SetVerifyRequest : ApiRequest
    {
        public string VerifiedEmailID { get; set; } = string.Empty;
        public bool IsVerified { get; set; }
    }
}
