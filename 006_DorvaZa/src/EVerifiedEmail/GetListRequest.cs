/*
 * Asks for the verified email list for a user and an access level given as a number.
 */
namespace DorvaZa.EVerifiedEmail
{
    public class GetListRequest: ApiRequest
    {
        public string UserID { get; set; } = string.Empty;
        public int UserAccess { get; set; }

        // Not used for GetList
        public bool DeletedOnly { get; set; }
    }
}
