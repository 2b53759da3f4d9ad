/*
 * One website notification recipient: a verified email with its name, address, assigned user and
 * verified state. Its Notify uses this namespace's smaller NotifyItem and is null until set.
 */
namespace DorvaZa.EWebsite
{
    public class NotifyUser
    {
        public string VerifiedEmailID { get; set; } = string.Empty;
        public string EmailName { get; set; } = string.Empty;
        public string EmailAddress { get; set; } = string.Empty;
        public string AssignedToUid { get; set; } = string.Empty;
        public bool IsVerified { get; set; }
        public NotifyItem Notify { get; set; }
    }
}
