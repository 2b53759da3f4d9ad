/*
 * Request for a category's child categories, with a flag to include deleted ones.
 */
namespace DorvaZa.CatCache
{
    public class GetChildrenRequest : ApiRequest
    {
        public string ParentCatID { get; set; }
        public bool IncludeDeleted { get; set; }
    }
}
