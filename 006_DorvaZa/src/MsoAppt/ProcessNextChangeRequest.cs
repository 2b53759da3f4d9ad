/*
 * Request adding no members to ProcessRequestBase beyond its DoDebug flag.
 */
namespace DorvaZa.MsoAppt
{
    public class ProcessNextChangeRequest : ProcessRequestBase
    {
    }
}
