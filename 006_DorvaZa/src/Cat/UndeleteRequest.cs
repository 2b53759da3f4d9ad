/*
 * Request restoring a deleted category, with IncludeSubCats asking for its subcategories as well.
 */
namespace DorvaZa.Cat
{
    public class UndeleteRequest : ApiRequest
    {
        public string CatID { get; set; }
        public bool IncludeSubCats { get; set; }
    }
}
