/*
 * Names one verified email, by an ID that is empty by default, for deletion.
 */
namespace DorvaZa.EVerifiedEmail
{
    public class DeleteRequest : ApiRequest
    {
        public string VerifiedEmailID { get; set; } = string.Empty;
    }
}
