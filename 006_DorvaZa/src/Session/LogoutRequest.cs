/*
 * Logout request with no members; only the base format, account, session and timezone fields are
 * sent.
 */
namespace DorvaZa.Session
{
    public class LogoutRequest : ApiRequest
    {
    }
}
