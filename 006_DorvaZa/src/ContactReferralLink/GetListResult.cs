/*
 * Referral links for EntryID as ContactReferralLinkItem objects; the list is null until assigned,
 * not empty.
 */
using System.Collections.Generic;

namespace DorvaZa.ContactReferralLink
{
	public class GetListResult : PermissionDeniedBase
	{
		public string EntryID { get; set; } = "";
		public List<ContactReferralLinkItem> ContactReferralLinks { get; set; } = null!;
	} // GetListResult
}
