/*
 * One activity entry for a sent email, with its time in UTC and as a second DateTime.
 */
using System;

namespace DorvaZa.ContactSentEmail
{
	public class ContactSentEmailLogItem
	{
		public string Activity { get; set; } = "";
		public DateTime CreateDate { get; set; }
		public DateTime CreateUtcDate { get; set; }
	} // ContactSentEmailLogItem
}
