/*
 * Asks for the website console for a user and access level, with an option to return only deleted
 * items.
 */
namespace DorvaZa.EWebsite
{
    public class GetConsoleRequest: ApiRequest
    {
        public string UserID { get; set; } = string.Empty;
        public int UserAccess { get; set; }
        public bool DeletedOnly { get; set; }
    }
}
