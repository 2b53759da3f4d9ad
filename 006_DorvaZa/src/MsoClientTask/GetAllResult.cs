/*
 * Declares GetAllItem, which is an item ID with its last-modified date, and a result that holds a
 * list of them.
 */
using System;
using System.Collections.Generic;


namespace DorvaZa.MsoClientTask
{
	public class GetAllItem
	{
		public string ItemID { get; set; }
		public DateTime LastModDate { get; set; }
	}

	public class GetAllResult : PermissionDeniedBase
	{
		public List<GetAllItem> Items { get; set; }

		public GetAllResult() { }
	}
}
