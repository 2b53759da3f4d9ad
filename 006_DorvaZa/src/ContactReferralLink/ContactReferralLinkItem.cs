/*
 * One referral link seen from EntryID: the other contact's ID and name, an IsReferralSource flag,
 * and creation times in UTC and as a second DateTime.
 */
using System;

namespace DorvaZa.ContactReferralLink
{
	public class ContactReferralLinkItem
	{
		public string EntryID { get; set; } = "";
		public string ReferralLinkID { get; set; } = "";
		public string LinkEntryID { get; set; } = "";
		public string LinkContactName { get; set; } = "";
		public bool IsReferralSource { get; set; } = false;
		public DateTime CreateUTCDate { get; set; }
		public DateTime CreateDate { get; set; }
	} // ContactReferralLinkItem
}
