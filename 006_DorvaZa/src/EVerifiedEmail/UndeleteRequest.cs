/*
 * Names one verified email, by an ID that is empty by default, for undelete.
 */
namespace DorvaZa.EVerifiedEmail
{
    public class UndeleteRequest : ApiRequest
    {
        public string VerifiedEmailID { get; set; } = string.Empty;
    }
}
