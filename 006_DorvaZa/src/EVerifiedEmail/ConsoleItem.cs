/*
 * One row of the verified email console. It holds the email's identity and address, its verified
 * and hidden state, and the assigned user. It also gives edit, create and delete times, ownership,
 * and the delete, edit and rights flags shown for that row.
 */
using System;

namespace DorvaZa.EVerifiedEmail
{
	public class ConsoleItem
    {
        public string VerifiedEmailID { get; set; } = string.Empty;
        public string EmailName { get; set; } = string.Empty;
        public string EmailAddress { get; set; } = string.Empty;
        public bool IsVerified { get; set; }
        public string AssignedToUid { get; set; } = string.Empty;
        public string AssignedToName { get; set; } = string.Empty;
        public bool IsHidden { get; set; }
        public DateTime EditUTCDate { get; set; }
        public DateTime CreateUTCDate { get; set; }

        public bool IsDeleted { get; set; }
        /// <summary>
        /// DateTime can't be null, so an unset value reads as DateTime.MinValue; check IsDeleted
        /// before using it.
        /// </summary>
        public DateTime DeleteUTCDate { get; set; }

        public bool IsOwnerMe { get; set; }
		public string OwnerUid { get; set; } = string.Empty;
		public string OwnerName { get; set; } = string.Empty;

		public bool CanDelete { get; set; }
        public bool CanEdit { get; set; }
        public bool CanSetRights { get; set; } //a.k.a. CanEditRights
    }
}
