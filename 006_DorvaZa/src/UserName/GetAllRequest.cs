/*
 * Requests all user names; IncludeInactive decides whether inactive users are included.
 */
namespace DorvaZa.UserName
{
    public class GetAllRequest : ApiRequest
    {
        public bool IncludeInactive { get; set; }
    }
}
