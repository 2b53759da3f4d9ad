/*
 * Owner, creator and editor names plus create and edit times, with each time kept both as UTC and
 * as a second DateTime.
 */
using System;

namespace DorvaZa.Contact
{
	public class DetailsItem
	{
		public string OwnerName { get; set; } = "";
		public string CreateName { get; set; } = "";
		public string EditName { get; set; } = "";
		public DateTime CreateUTCDate { get; set; }
		public DateTime EditUTCDate { get; set; }
		public DateTime CreateDate { get; set; }
		public DateTime EditDate { get; set; }
	} // DetailsItem
}
