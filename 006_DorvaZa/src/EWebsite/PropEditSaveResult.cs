/*
 * Reply to a website properties save, echoing the ID with a saved flag.
 */
namespace DorvaZa.EWebsite
{
    public class PropEditSaveResult : PermissionDeniedBase
    {
        public string WebsiteID { get; set; } = string.Empty;
        public bool IsSaved { get; set; }
    }
}
