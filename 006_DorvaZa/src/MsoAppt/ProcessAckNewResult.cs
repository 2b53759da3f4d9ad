/*
 * Reply that adds no members to ProcessResultBase and its ResponseAction.
 */
namespace DorvaZa.MsoAppt
{
    public class ProcessAckNewResult : ProcessResultBase
    {
    }
}
