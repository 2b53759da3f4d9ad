/*
 * Full property set for one category: whether the caller may edit its name and access, its ID,
 * name, parent and deleted state, and its owner with a list of owner names. It also carries create
 * and edit records, each with a local and a UTC date plus a user ID and name, and four access
 * flags. The DorvaZa.UserName import supplies UserNameItem for Owners.
 */
using DorvaZa.UserName;
using System;
using System.Collections.Generic;

namespace DorvaZa.Cat
{
    public class PropertiesResult : PermissionDeniedBase
    {
        public bool CanEditCatName { get; set; }
        public bool CanEditAccess { get; set; }
        public string CatID { get; set; }
        public string Name { get; set; }
        public string ParentCatID { get; set; }
        public bool IsDeleted { get; set; }
        public string OwnerUid { get; set; }
        public string OwnerName { get; set; }
        public List<UserNameItem> Owners { get; set; }
        public DateTime CreateDate { get; set; }
        public DateTime CreateUtcDate { get; set; }
        public string CreateUid { get; set; }
        public string CreateName { get; set; }
        public DateTime EditDate { get; set; }
        public DateTime EditUtcDate { get; set; }
        public string EditUid { get; set; }
        public string EditName { get; set; }
        public bool IsAccessOwner { get; set; }
        public bool IsAccessProxy { get; set; }
        public bool IsAccessPublicReadOnly { get; set; }
        public bool IsAccessPublic { get; set; }
    }
}
