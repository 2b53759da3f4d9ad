namespace DorvaZa.Session
{
    /// <summary>
    /// On success, AccountID and SessionID go into aid and sid of later requests.
    /// </summary>
    public class LoginResult : PermissionDeniedBase
    {
        public bool IsSuccess { get; set; }

        public string AccountID { get; set; }
        public string UserID { get; set; }
        public string SessionID { get; set; }

        public string UserFirstName { get; set; }
        public string UserLastName { get; set; }

        public bool IsAdmin { get; set; }

        // bit 12 Access_UnlimitedUserUsage set, UserCountLimit Unrestricted
        // bit 12 Access_UnlimitedUserUsage unset, UserCountLimit LimitValue 
        public int UserCountLimit { get; set; }


        // Login history
        public bool WasLoggedIn { get; set; }
        public string PhoneBookName { get; set; }


        // Credential storage
        public bool AutoLoginAccount { get; set; }
        public bool AutoLoginUser { get; set; }
        public bool AutoLoginPassword { get; set; }


        // Announcement message for login pages.
        public string InfoMessage { get; set; }
    }
}
