/*
 * Request editing a category in three groups, each gated by its own flag: UpdateName goes with
 * Name, UpdateOwner with OwnerUid, and UpdateAccess with the four IsAccess flags.
 */
namespace DorvaZa.Cat
{
    public class UpdateRequest : ApiRequest
    {
        public string CatID { get; set; }
        public bool UpdateName { get; set; }
        public string Name { get; set; }
        public bool UpdateOwner { get; set; }
        public string OwnerUid { get; set; }
        public bool UpdateAccess { get; set; }
        public bool IsAccessOwner { get; set; }
        public bool IsAccessProxy { get; set; }
        public bool IsAccessPublicReadOnly { get; set; }
        public bool IsAccessPublic { get; set; }
    }
}
