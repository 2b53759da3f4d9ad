/*
 * Request type adding no members of its own to ApiRequest.
 */
namespace DorvaZa.MsoLog
{
    public class LastSyncRequest : ApiRequest
    {
    }
}
