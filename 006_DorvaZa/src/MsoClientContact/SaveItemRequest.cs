/*
 * Sends only the ID, last-modified date and client status, with no hash strings.
 */
using System;


namespace DorvaZa.MsoClientContact
{
	public class SaveItemRequest : ApiRequest
	{
		public string ItemID { get; set; }
		public DateTime LastModDate { get; set; }
        public int ClientStatus { get; set; }

		public SaveItemRequest()
		{
		}
	}
}
