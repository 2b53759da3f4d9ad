/*
 * Rights one user holds on a website, all false by default. Beyond the verified email rights set,
 * it adds CanEditContactFolders.
 */
namespace DorvaZa.EWebsite
{
    public class RightsItem
    {
        public string UserID { get; set; } = string.Empty;

        public bool CanView { get; set; }
        public bool CanDelete { get; set; }
        public bool CanEdit { get; set; }
        public bool CanSetRights { get; set; }
        public bool CanSend { get; set; }
        public bool CanEditContactFolders { get; set; }
    }
}
