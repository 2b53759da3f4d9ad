/*
 * Declares both GetAllItem, which is an ID with a last-modified date, and an empty request type.
 */
using System;

namespace DorvaZa.MsoClientContact
{
	public class GetAllItem
	{
		public string ItemID { get; set; }
		public DateTime LastModDate { get; set; }
	}

	public class GetAllRequest : ApiRequest
	{
		public GetAllRequest() { }
	}
}
