/*
 * Request creating a category with a name, a parent ID, an owner, and three access flags for
 * owner, proxy and public read-only.
 */
namespace DorvaZa.Cat
{
    public class CreateRequest : ApiRequest
    {
        public string Name { get; set; }
        public string ParentCatID { get; set; }
        public string OwnerUid { get; set; }
        public bool IsAccessOwner { get; set; }
        public bool IsAccessProxy { get; set; }
        public bool IsAccessPublicReadOnly { get; set; }
    }
}
