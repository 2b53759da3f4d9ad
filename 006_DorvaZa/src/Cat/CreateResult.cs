/*
 * Result returning the new category's ID with its name and parent ID.
 */
namespace DorvaZa.Cat
{
    public class CreateResult : PermissionDeniedBase
    {
        public string CatID { get; set; }
        public string Name { get; set; }
        public string ParentCatID { get; set; }
    }
}
