/*
 * Request type adding no members to ApiRequest.
 */
namespace DorvaZa.MsoSettings
{
    public class GetPrefRequest : ApiRequest
    {
    }
}
