// In-memory stores of the web API stand-in (see Program.cs): users from the data file, sessions, and one
// table per kind of record, keyed by braced GUID. Nothing is kept when the server stops.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using Newtonsoft.Json;

namespace ApiServer
{
    public class User
    {
        public string UserID, UserName, Password, First, Last;
        public bool IsAdmin;
        /// <summary>The user's half of the e-mail marketing and desktop sync switches (Options/FeatureStatus).</summary>
        public bool IsDisableEmailMarketingUser, IsDisableOutlookSyncUser;
        /// <summary>Whether the user has set up and confirmed login recovery (Session/RecoveryStatus).</summary>
        public DorvaZa.Session.RecoveryStatusResult Recovery;
        public List<string> ProxyTo = new List<string>();
    }

    public class Account
    {
        public string AccountID, AccountName, PhoneBookName;
        public List<User> Users = new List<User>();
        /// <summary>The mail programs the phone book may hand addresses to (Options/DesktopMailTo).</summary>
        public List<DorvaZa.Options.DesktopMailToItem> MailTo = new List<DorvaZa.Options.DesktopMailToItem>();
        /// <summary>The ZIP code table (a small sample) and the map links built from an address ({0}, {1}).</summary>
        public List<DorvaZa.Zipcode.ZipcodeItem> Zipcodes = new List<DorvaZa.Zipcode.ZipcodeItem>();
        public string MapSearchUrl, MapDirectionsUrl;
        /// <summary>The account's feature switches (Options/FeatureStatus); a true flag turns a feature off.</summary>
        public DorvaZa.Options.FeatureStatusResult Features;
        /// <summary>What Session/Login allows to be kept for auto login, and its message after a login (none unless given).</summary>
        public bool AutoLoginAccount, AutoLoginUser, AutoLoginPassword;
        public string InfoMessage = "";
    }

    public class Sess
    {
        public string Sid, Aid, Uid;
        public int App;
        public User User;
    }

    /// <summary>Records by ID (braced GUID, any case).</summary>
    public class Table<T> : Dictionary<string, T> where T : class
    {
        public Table() : base(StringComparer.OrdinalIgnoreCase) { }
        public T Get(string id) => id != null && TryGetValue(id, out var v) ? v : null;
        public string Add(T item) { var id = Db.NewId(); this[id] = item; return id; }
    }

    public static class Db
    {
        public static Account Acc;
        public static Dictionary<string, Sess> Sessions = new Dictionary<string, Sess>(StringComparer.OrdinalIgnoreCase);
        /// <summary>The account's billing state: unpaid unless a test sets it here in its own process (not over HTTP).</summary>
        public static DorvaZa.Session.AccountStatusResult Billing = new DorvaZa.Session.AccountStatusResult { IsAccountInactive = true };

        public static void Load(string path) => Acc = JsonConvert.DeserializeObject<Account>(File.ReadAllText(path));
        public static string NewId() => Guid.NewGuid().ToString("B");
        public static Sess Session(string sid) => sid != null && Sessions.TryGetValue(sid, out var s) ? s : null;
        public static User UserOf(string uid) => Acc.Users.FirstOrDefault(u => Same(u.UserID, uid));
        public static bool Same(string a, string b) => string.Equals(a, b, StringComparison.OrdinalIgnoreCase);
        /// <summary>A deep copy, so what goes out is not what is stored.</summary>
        public static T Copy<T>(T o) => JsonConvert.DeserializeObject<T>(JsonConvert.SerializeObject(o));
    }
}
