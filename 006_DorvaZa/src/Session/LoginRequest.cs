/*
 * Login request: the account, user name and password, the calling app's number and version, and
 * whether to return the phone book name that LoginResult carries.
 */
namespace DorvaZa.Session
{
    public class LoginRequest : ApiRequest
    {
        public string AccountName { get; set; }
        public string UserName { get; set; }
        public string UserPassword { get; set; }

        public int LoginApp { get; set; }
        public string AppVersion { get; set; }

        public bool GetPhoneBookName { get; set; }
    }
}
