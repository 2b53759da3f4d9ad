/*
 * Reply type adding no members to PermissionDeniedBase.
 */
namespace DorvaZa.MsoSync
{
    public class WriteDebugResult : PermissionDeniedBase
    {
    }
}
