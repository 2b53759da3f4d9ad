/*
 * Requests one stored selection list, identified by a ListKey of user and list type.
 */
namespace DorvaZa.ListItems
{
    public class GetListRequest : ApiRequest
    {
        public ListKey Key { get; set; }
    }
}
