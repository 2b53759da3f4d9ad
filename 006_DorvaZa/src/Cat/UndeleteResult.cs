/*
 * Result echoing only the ID of the restored category.
 */
namespace DorvaZa.Cat
{
    public class UndeleteResult : PermissionDeniedBase
    {
        public string CatID { get; set; }
    }
}
