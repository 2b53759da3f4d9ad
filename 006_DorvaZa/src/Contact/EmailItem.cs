/*
 * Email entry with a type and an address; RecordID and Order come from OrderedItemBase.
 */
using System;

namespace DorvaZa.Contact
{
	public class EmailItem : OrderedItemBase
	{
		public string Type { get; set; } = "";
		public string Address { get; set; } = "";
	} // EmailItem
}
