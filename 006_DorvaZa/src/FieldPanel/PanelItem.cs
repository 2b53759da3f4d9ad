/*
 * Full record of one panel: its ID and name, then its create, edit and inactive events, each
 * stored as a date, a UTC date and a user name, plus the access-level flag.
 */
using System;

namespace DorvaZa.FieldPanel
{
	public class PanelItem
	{
		public string PanelID { get; set; }
		public string PanelName { get; set; }
		public DateTime CreateDate { get; set; }
		public DateTime CreateUtcDate { get; set; }
		public string CreateUserName { get; set; }
		public DateTime EditDate { get; set; }
		public DateTime EditUtcDate { get; set; }
		public string EditUserName { get; set; }
		public bool IsInactive { get; set; }
		/// <summary>
		/// Being a DateTime, this always holds a value, even when IsInactive is false.
		/// </summary>
		public DateTime InactiveDate { get; set; }
		public DateTime InactiveUtcDate { get; set; }
		public string InactiveUserName { get; set; }
		public bool IsAccessLevelSelectUsers { get; set; }

		public PanelItem()
		{
		}
	}
}
