/*
 * Request for deleted categories, going back DaysBack days.
 */
namespace DorvaZa.CatCache
{
    public class DeletedListRequest : ApiRequest
    {
        public int DaysBack { get; set; }
    }
}
