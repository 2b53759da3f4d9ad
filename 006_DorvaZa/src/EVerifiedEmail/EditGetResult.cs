/*
 * Edit form data for a verified email. It gives a new-item flag, the current ID, name, address and
 * assigned user, length caps for the name and address fields, and the user list to assign from,
 * which is null unless set.
 */
using DorvaZa.UserName;
using System.Collections.Generic;

namespace DorvaZa.EVerifiedEmail
{
    public class EditGetResult : PermissionDeniedBase
    {
        public bool IsNewVerifiedEmail { get; set; }
        public string VerifiedEmailID { get; set; } = string.Empty;
		public string EmailName { get; set; } = string.Empty;
		public string EmailAddress { get; set; } = string.Empty;
		public string AssignedToUid { get; set; } = string.Empty;

        public int EmailNameMax { get; set; }
        public int EmailAddressMax { get; set; }
		public List<UserNameItem> Users { get; set; }
	}
}
