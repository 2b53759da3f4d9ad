// Web API stand-in (see ../Program.cs): sign-in, session, users, rights, options and per-user settings.
using System.Collections.Generic;
using System.Linq;

namespace ApiServer.Api
{
    using DorvaZa.Session;

    /// <summary>A plain sign-in stand-in: the account, users and passwords of apiserver-data.json.</summary>
    public static class Session
    {
        public static object Login(LoginRequest r)
        {
            var u = Db.Same(r.AccountName?.Trim(), Db.Acc.AccountName)
                ? Db.Acc.Users.FirstOrDefault(x => Db.Same(x.UserName, r.UserName?.Trim()) && x.Password == r.UserPassword) : null;
            if (u == null) return new LoginResult { IsSuccess = false };
            bool was = Db.Sessions.Values.Any(x => x.User == u && x.App == r.LoginApp);
            var s = new Sess { Sid = Db.NewId(), Aid = Db.Acc.AccountID, Uid = u.UserID, App = r.LoginApp, User = u };
            Db.Sessions[s.Sid] = s;
            return new LoginResult
            {
                IsSuccess = true, AccountID = s.Aid, UserID = u.UserID, SessionID = s.Sid, UserFirstName = u.First, UserLastName = u.Last,
                IsAdmin = u.IsAdmin, UserCountLimit = Db.Acc.Users.Count, WasLoggedIn = was,
                PhoneBookName = r.GetPhoneBookName ? Db.Acc.PhoneBookName : null,
                AutoLoginAccount = Db.Acc.AutoLoginAccount, AutoLoginUser = Db.Acc.AutoLoginUser, AutoLoginPassword = Db.Acc.AutoLoginPassword, InfoMessage = Db.Acc.InfoMessage
            };
        }

        public static object Logout(LogoutRequest r) => new LogoutResult { WasLoggedIn = r.sid != null && Db.Sessions.Remove(r.sid) };
        public static object Validate(ValidateRequest r) => new ValidateResult { IsValid = Db.Session(r.sid) != null };

        /// <summary>The billing state: unpaid (inactive) unless a test in its own process has set Db.Billing.</summary>
        public static object AccountStatus(AccountStatusRequest r)
        {
            var a = Db.Copy(Db.Billing);
            a.IsValidSession = Db.Session(r.sid) != null;
            return a;
        }

        public static object RecoveryStatus(RecoveryStatusRequest r, Sess s) => Db.Copy(s.User.Recovery) ?? new RecoveryStatusResult();
    }
}

namespace ApiServer.Api
{
    using DorvaZa.Options;

    public static partial class Options
    {
        /// <summary>The account's feature switches (apiserver-data.json), with the user's own e-mail marketing and desktop sync switches.</summary>
        public static object FeatureStatus(FeatureStatusRequest r, Sess s)
        {
            var f = Db.Copy(Db.Acc.Features) ?? new FeatureStatusResult();
            f.IsDisableEmailMarketingUser = s.User.IsDisableEmailMarketingUser; f.IsDisableOutlookSyncUser = s.User.IsDisableOutlookSyncUser;
            return f;
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.UserName;

    public static class UserName
    {
        public static UserNameItem Item(User u) => u == null ? null : new UserNameItem { UserID = u.UserID, First = u.First, Last = u.Last, IsAdmin = u.IsAdmin };

        public static object GetAll(GetAllRequest r, Sess s) =>
            new GetAllResult { IncludeInactive = r.IncludeInactive, Users = Db.Acc.Users.Select(Item).ToList() };

        public static object GetList(GetListRequest r, Sess s)
        {
            var u = Db.UserOf(r.UserID) ?? s.User;
            return new GetListResult
            {
                UserID = r.UserID,
                User = r.GetUser ? Item(u) : null,
                ProxyToUsers = r.GetProxyToUsers ? Db.Acc.Users.Where(x => u.ProxyTo.Any(n => Db.Same(n, x.UserName))).Select(Item).ToList() : null,
                ProxyOfUsers = r.GetProxyOfUsers ? Db.Acc.Users.Where(x => x.ProxyTo.Any(n => Db.Same(n, u.UserName))).Select(Item).ToList() : null
            };
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.Rights;

    public static partial class Rights
    {
        public static object GetUser(GetUserRequest r, Sess s)
        {
            var u = Db.UserOf(r.UserID) ?? s.User;
            return new GetUserResult { UserID = u.UserID, Rights = Of(u) };
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.HeaderSetting;

    /// <summary>Per-user key/value settings by topic.</summary>
    public static class HeaderSetting
    {
        static readonly List<HeaderSettingItem> Items = new List<HeaderSettingItem>();
        static IEnumerable<HeaderSettingItem> Find(string uid, string topic) => Items.Where(i => Db.Same(i.UserID, uid) && Db.Same(i.Topic, topic));
        static HeaderSettingItem Find(string uid, string topic, string key) => Find(uid, topic).FirstOrDefault(i => Db.Same(i.ItemKey, key));

        public static object GetList(GetListRequest r, Sess s)
        {
            var uid = r.UserID ?? s.Uid;
            var list = Find(uid, r.Topic).Where(i => r.ItemKeys == null || r.ItemKeys.Count == 0 || r.ItemKeys.Any(k => Db.Same(k, i.ItemKey)));
            return new GetListResult { UserID = uid, Topic = r.Topic, HeaderSettings = Db.Copy(list.ToList()) };
        }

        /// <summary>A key never saved comes back blank (and NotFound).</summary>
        public static object GetItem(GetItemRequest r, Sess s)
        {
            var i = Find(r.UserID ?? s.Uid, r.Topic, r.ItemKey);
            return new GetItemResult { HeaderSetting = Db.Copy(i) ?? new HeaderSettingItem { UserID = r.UserID ?? s.Uid, Topic = r.Topic, ItemKey = r.ItemKey, ItemValue = "" }, NotFound = i == null };
        }

        public static object Save(SaveRequest r, Sess s)
        {
            var n = r.HeaderSetting;
            n.UserID = n.UserID ?? s.Uid;
            Items.Remove(Find(n.UserID, n.Topic, n.ItemKey));
            Items.Add(n);
            return new SaveResult { IsSaved = true };
        }

        public static object Delete(DeleteRequest r, Sess s) => new DeleteResult { IsDeleted = Items.Remove(Find(r.UserID ?? s.Uid, r.Topic, r.ItemKey)) };
    }
}
