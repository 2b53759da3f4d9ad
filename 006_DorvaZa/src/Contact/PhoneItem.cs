namespace DorvaZa.Contact
{
	/// <summary>
	/// A phone number, ordered and identified through OrderedItemBase.
	/// </summary>
	public class PhoneItem : OrderedItemBase
	{
		public string Type { get; set; } = "";
		public string Country { get; set; } = "";
		public string AreaCode { get; set; } = "";
		public string Number { get; set; } = "";
		public string Extension { get; set; } = "";
	} // PhoneItem
}
