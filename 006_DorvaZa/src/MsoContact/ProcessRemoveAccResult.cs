/*
 * Reply type that adds no members of its own.
 */
namespace DorvaZa.MsoContact
{
    public class ProcessRemoveAccResult : ProcessResultBase
    {
    }
}
