/*
 * A plain data holder for one postal address; every string property starts as an empty string, so
 * a new item never carries null fields.
 */
namespace DorvaZa.Contact
{
	/// <summary>
	/// A postal address, ordered and identified through OrderedItemBase.
	/// </summary>
	public class AddressItem : OrderedItemBase
	{
		/// <summary>
		/// Free text; nothing here limits which values Type may take.
		/// </summary>
		public string Type { get; set; } = "";
		public string Company { get; set; } = "";
		public string Dept { get; set; } = "";
		public string Position { get; set; } = "";
		public string StreetA { get; set; } = "";
		public string StreetB { get; set; } = "";
		public string City { get; set; } = "";
		public string State { get; set; } = "";
		public string Zip { get; set; } = "";
		public string County { get; set; } = "";
		public string Country { get; set; } = "";
	} // AddressItem
}
