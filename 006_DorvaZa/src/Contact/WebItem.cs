/*
 * Web entry with a type and an address, ordered through OrderedItemBase's RecordID and Order.
 */
using System;

namespace DorvaZa.Contact
{
	public class WebItem : OrderedItemBase
	{
		public string Type { get; set; } = "";
		public string Address { get; set; } = "";
	} // WebItem
}
