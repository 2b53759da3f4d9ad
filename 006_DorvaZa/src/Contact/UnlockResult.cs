/*
 * PermissionDeniedBase result that adds no properties of its own.
 */
namespace DorvaZa.Contact
{
    public class UnlockResult : PermissionDeniedBase
    {
    }
}
