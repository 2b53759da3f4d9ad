/*
 * Sends the ID, last-modified date, client status and one hash string, matching GetItemResult.
 */
using System;

namespace DorvaZa.MsoClientTask
{
	public class SaveItemRequest : ApiRequest
	{
		public string ItemID { get; set; }
		public DateTime LastModDate { get; set; }
		public int ClientStatus { get; set; }
		public string HashData { get; set; }

		public SaveItemRequest()
		{
		}
	}
}
