/*
 * Sends an item's ID, last-modified date, client status and two hash strings, plus a
 * SaveAsEditOnly flag that GetItemResult lacks.
 */
using System;


namespace DorvaZa.MsoClientAppt
{
	public class SaveItemRequest : ApiRequest
	{
		public bool SaveAsEditOnly { get; set; }
		public string ItemID { get; set; }
		public DateTime LastModDate { get; set; }
		public int ClientStatus { get; set; }
		public string HashData { get; set; }
		public string HashRecurrData { get; set; }

		public SaveItemRequest()
		{
		}
	}
}
