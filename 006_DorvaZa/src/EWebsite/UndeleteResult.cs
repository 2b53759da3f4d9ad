/*
 * Reply to a website undelete, echoing the ID with a saved flag.
 */
namespace DorvaZa.EWebsite
{
    public class UndeleteResult : PermissionDeniedBase
    {
        public string WebsiteID { get; set; } = string.Empty;
        public bool IsSaved { get; set; }
    }
}
