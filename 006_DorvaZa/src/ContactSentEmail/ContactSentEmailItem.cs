/*
 * One email sent to a contact: its ID with a validity flag, status text with a bounced flag,
 * campaign and document names, an integer type, a test flag, and creation times. ActivityLogs
 * starts null and holds ContactSentEmailLogItem entries.
 */
using System;
using System.Collections.Generic;

namespace DorvaZa.ContactSentEmail
{
	public class ContactSentEmailItem
	{
		public string EntryID { get; set; } = ""; // eid
		public string SentEmailID { get; set; } = "";
		public bool IsSentEmailIDValid { get; set; } = false;
		public DateTime CreateDate { get; set; }
		public DateTime CreateUtcDate { get; set; }
		public string SentEmailStatus { get; set; } = "";
		public bool IsSentEmailStatusBounced { get; set; } = false;
		public string CampaignName { get; set; } = "";
		public string DocName { get; set; } = "";
		public int SentEmailType { get; set; } = 0;
		public bool IsTestEmail { get; set; } = false;
		// activity logs are populated by GetList()
		public List<ContactSentEmailLogItem> ActivityLogs { get; set; } = null!;
	} // ContactSentEmailItem
}
