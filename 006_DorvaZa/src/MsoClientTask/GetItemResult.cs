/*
 * Returns the ID, last-modified date, client status and a single hash string; unlike the
 * appointment version, it has no recurrence hash.
 */
using System;


namespace DorvaZa.MsoClientTask
{
	public class GetItemResult : PermissionDeniedBase
	{
		public string ItemID { get; set; }
		public DateTime LastModDate { get; set; }
		public int ClientStatus { get; set; }
		public string HashData { get; set; }

		public GetItemResult()
		{
		}
	}
}
