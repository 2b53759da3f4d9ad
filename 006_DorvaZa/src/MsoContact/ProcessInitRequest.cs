/*
 * Request type that adds no members to its ProcessRequestBase.
 */
namespace DorvaZa.MsoContact
{
    public class ProcessInitRequest : ProcessRequestBase
    {
    }
}
