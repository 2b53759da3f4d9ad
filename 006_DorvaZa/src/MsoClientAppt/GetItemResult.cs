/*
 * Returns an item's ID, last-modified date, numeric client status and two hash strings, the same
 * as SaveItemRequest apart from its SaveAsEditOnly flag.
 */
using System;

namespace DorvaZa.MsoClientAppt
{
	public class GetItemResult : PermissionDeniedBase
	{
		public string ItemID { get; set; }
		public DateTime LastModDate { get; set; }
		public int ClientStatus { get; set; }
		public string HashData { get; set; }
		public string HashRecurrData { get; set; }

		public GetItemResult()
		{
		}
	}
}
