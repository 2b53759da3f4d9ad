/*
 * Saves website properties in three groups, each led by its own Save flag. SaveHidden pairs with
 * IsHidden, SaveOwner with OwnerUid, and SaveRights with the all-user and per-user rights, which
 * are null unless set.
 */
using System.Collections.Generic;

namespace DorvaZa.EWebsite
{
    public class PropEditSaveRequest : ApiRequest
    {
		public string WebsiteID { get; set; } = string.Empty;

		public bool SaveHidden { get; set; }
		public bool IsHidden { get; set; }

		public bool SaveOwner { get; set; }
		public string OwnerUid { get; set; } = string.Empty;

        public bool SaveRights { get; set; }
        public RightsItem AllUserRights { get; set; }

        public List<RightsItem> UserRights { get; set; }
    }
}
