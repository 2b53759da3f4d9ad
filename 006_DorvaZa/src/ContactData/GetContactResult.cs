/*
 * Result wrapping the single ContactItem that was requested.
 */
namespace DorvaZa.ContactData
{
    public class GetContactResult : PermissionDeniedBase
    {
        public ContactItem Contact { get; set; }
    }
}
