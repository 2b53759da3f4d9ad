/*
 * One user's ID, first and last name, and flags for disabled, admin, login-recovery-disabled and
 * IsQUAVABEXUser. GetAllResult and GetListResult both use it.
 */
namespace DorvaZa.UserName
{
    public class UserNameItem
    {
        public string UserID { get; set; }

        public string First { get; set; }
        public string Last { get; set; }

        public bool IsDisabled { get; set; }
        public bool IsAdmin { get; set; }
        public bool IsLoginRecoveryDisabled { get; set; }

        public bool IsQUAVABEXUser { get; set; }
    }
}
