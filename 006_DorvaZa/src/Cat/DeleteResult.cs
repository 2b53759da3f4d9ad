/*
 * Result echoing only the ID of the deleted category.
 */
namespace DorvaZa.Cat
{
    public class DeleteResult : PermissionDeniedBase
    {
        public string CatID { get; set; }
    }
}
