/*
 * Field ID paired with an order; new() on an int gives 0.
 */
namespace DorvaZa.ContactData
{
	public class FieldItem
	{
		public string FieldID { get; set; } = "";
		public int FieldOrder { get; set; } = new();
	} // FieldItem
}
