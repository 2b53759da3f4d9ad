// Web API stand-in (see ../Program.cs): each user's inactive, key and mailing-list folders, and the account's
// (company) key and mailing-list folders, kept as UniqueIDs.
using System.Collections.Generic;
using System.Linq;

namespace ApiServer.Api
{
    using DorvaZa.ItemList;

    public static class ItemList
    {
        static string Owner(Sess s, bool company) => company ? s.Aid : s.Uid;
        static List<string> Get(Sess s, string kind, bool company) => Pb.Setting<List<string>>(Owner(s, company), "Items" + kind);

        /// <summary>Whether a folder (or root, by UniqueID) is in one of the sets.</summary>
        public static bool Flag(Sess s, string kind, string folderIdOrUniqueId, bool company = false) =>
            Get(s, kind, company).Any(u => Db.Same(u, folderIdOrUniqueId) || Db.Same(Pb.Key(u), folderIdOrUniqueId));

        /// <summary>Replaces or updates a set; the company sets need the right to manage them.</summary>
        static bool Set(Sess s, string kind, bool company, List<string> all, List<string> add = null, List<string> remove = null)
        {
            if (company && !s.User.IsAdmin) return false;
            var list = all ?? Get(s, kind, company);
            list.RemoveAll(u => (remove ?? new List<string>()).Any(x => Db.Same(x, u)));
            list.AddRange((add ?? new List<string>()).Where(x => !list.Contains(x)));
            Pb.Save(Owner(s, company), list, "Items" + kind);
            return true;
        }

        public static object InactiveFoldersSave(InactiveFoldersSaveRequest r, Sess s) => new InactiveFoldersSaveResult { PermissionDenied = !Set(s, "Inactive", false, r.UniqueFolderIDs ?? new List<string>()) };
        public static object KeyFoldersSave(KeyFoldersSaveRequest r, Sess s) => new KeyFoldersSaveResult { PermissionDenied = !Set(s, "Key", r.IsCompanyFolders, r.UniqueFolderIDs ?? new List<string>()) };
        public static object KeyFoldersUpdate(KeyFoldersUpdateRequest r, Sess s) => new KeyFoldersUpdateResult { PermissionDenied = !Set(s, "Key", r.IsCompanyFolders, null, r.AddUniqueFolderIDs, r.RemoveUniqueFolderIDs) };
        public static object MailingListsSave(MailingListsSaveRequest r, Sess s) => new MailingListsSaveResult { PermissionDenied = !Set(s, "Mailing", r.IsCompanyFolders, r.UniqueFolderIDs ?? new List<string>()) };
        public static object MailingListsUpdate(MailingListsUpdateRequest r, Sess s) => new MailingListsUpdateResult { PermissionDenied = !Set(s, "Mailing", r.IsCompanyFolders, null, r.AddUniqueFolderIDs, r.RemoveUniqueFolderIDs) };
    }
}
