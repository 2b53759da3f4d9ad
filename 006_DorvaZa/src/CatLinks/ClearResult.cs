/*
 * Result of emptying a category: it echoes the category ID and carries the shared permission
 * flags.
 */
namespace DorvaZa.CatLinks
{
    public class ClearResult : PermissionDeniedBase
    {
        // The category cleared.
        public string CatID { get; set; }
    }
}
