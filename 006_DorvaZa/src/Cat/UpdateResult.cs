/*
 * Result echoing the category ID and whether the update saved.
 */
namespace DorvaZa.Cat
{
    public class UpdateResult : PermissionDeniedBase
    {
        public string CatID { get; set; }
        public bool IsSaved { get; set; }
    }
}
