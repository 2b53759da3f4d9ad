/*
 * Reply to a website save, returning the website ID with a saved flag.
 */
namespace DorvaZa.EWebsite
{
    public class EditSaveResult : PermissionDeniedBase
    {
        public string WebsiteID { get; set; } = string.Empty;
        public bool IsSaved { get; set; }
    }
}
