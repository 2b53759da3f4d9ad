/*
 * Light verified email row with ID, name, address, assigned user and verified and hidden flags. It
 * lacks the console row's dates and rights.
 */
namespace DorvaZa.EVerifiedEmail
{
    public class ListItem
    {
        public string VerifiedEmailID { get; set; } = string.Empty;
        public string EmailName { get; set; } = string.Empty;
        public string EmailAddress { get; set; } = string.Empty;
        public string AssignedToUid { get; set; } = string.Empty;
        public bool IsVerified { get; set; }
        public bool IsHidden { get; set; }
    }
}
