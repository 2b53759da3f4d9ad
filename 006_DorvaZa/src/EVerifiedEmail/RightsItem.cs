/*
 * Rights one user holds on a verified email: view, delete, edit, set rights and send, all false by
 * default.
 */
namespace DorvaZa.EVerifiedEmail
{
    public class RightsItem
    {
        public string UserID { get; set; } = string.Empty;

        public bool CanView { get; set; }
        public bool CanDelete { get; set; }
        public bool CanEdit { get; set; }
        public bool CanSetRights { get; set; } //a.k.a. CanEditRights
        public bool CanSend { get; set; }
    }
}
