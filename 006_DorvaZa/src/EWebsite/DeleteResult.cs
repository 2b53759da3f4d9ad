/*
 * Reply to a website delete, echoing the website ID with a saved flag.
 */
namespace DorvaZa.EWebsite
{
    public class DeleteResult : PermissionDeniedBase
    {
        public string WebsiteID { get; set; } = string.Empty;
        public bool IsSaved { get; set; }
    }
}
