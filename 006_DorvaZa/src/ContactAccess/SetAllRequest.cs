/*
 * Request carrying a single DoSetAll flag for contact access.
 */
namespace DorvaZa.ContactAccess
{
    public class SetAllRequest : ApiRequest
    {
        public bool DoSetAll { get; set; }
    }
}
