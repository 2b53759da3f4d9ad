/*
 * Names one verified email, by an ID that is empty by default, for a properties get call.
 */
namespace DorvaZa.EVerifiedEmail
{
    public class PropEditGetRequest : ApiRequest
    {
        public string VerifiedEmailID { get; set; } = string.Empty;
    }
}
