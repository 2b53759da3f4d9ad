/*
 * One custom field's ID, name and value, all held as strings.
 */
namespace DorvaZa.Contact
{
	public class CustomItem
	{
		public string FieldID { get; set; } = "";
		public string FieldName { get; set; } = "";
		public string TypedValue { get; set; } = "";
	} // CustomItem
}
