/*
 * Echoes the user ID and item type of a temporary list add, with permission flags.
 */
namespace DorvaZa.UserTemp
{
    public class AddListResult : PermissionDeniedBase
    {
        public string UserID { get; set; }
        public int ItemType { get; set; }
    }
}
