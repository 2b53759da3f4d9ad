/*
 * Request for the category cache list, with a flag to include deleted categories.
 */
namespace DorvaZa.CatCache
{
    public class CacheListRequest : ApiRequest
    {
        public bool IncludeDeleted { get; set; }
    }
}
