using DorvaZa.UserName;
using System;
using System.Collections.Generic;

namespace DorvaZa.EWebsite
{
	/// <summary>
	/// Website properties page; the comments below mark which groups are always filled and which
	/// depend on the caller's rights.
	/// </summary>
	public class PropEditGetResult : PermissionDeniedBase
    {
        // Properties (Name, CreateDate, etc.) - ALWAYS return
        public string WebsiteID { get; set; } = string.Empty;
        public string Name { get; set; } = string.Empty;
        public string CreateUid { get; set; } = string.Empty;
        public string CreateName { get; set; } = string.Empty;
        public DateTime CreateUTCDate { get; set; }
        public string EditUid { get; set; } = string.Empty;
        public string EditName { get; set; } = string.Empty;
        public DateTime EditUTCDate { get; set; }
        public bool IsDeleted { get; set; }
        public bool IsOwnerMe { get; set; }
        public string OwnerName { get; set; } = string.Empty;

        // Rights (CanEdit, CanDelete, etc.) that belong to the userID sent and NOT UserID (sender)
        public bool CanEditOwner { get; set; }
        /// <summary>
        /// OwnerUid is only filled when CanEditOwner is true.
        /// </summary>
        public bool CanSetRights { get; set; } //a.k.a. CanEditRights

        // Users - ALWAYS return
        public List<UserNameItem> Users { get; set; }

		// Print this page - ALWAYS return
		public bool IsHidden { get; set; }

		// Change Owner - ONLY return IF CanEditOwner == true
		public string OwnerUid { get; set; } = string.Empty;

		// Edit Rights - ONLY return IF CanSetRights == true
		public RightsItem AllUserRights { get; set; }
        /// <summary>
        /// This list and AllUserRights are only filled when CanSetRights is true, so expect null
        /// otherwise.
        /// </summary>
        public List<RightsItem> UserRights { get; set; }
    }
}
