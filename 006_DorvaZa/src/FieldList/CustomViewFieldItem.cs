/*
 * Holds only a field ID and its name; view lists and panels both use it.
 */
namespace DorvaZa.FieldList
{
	public class CustomViewFieldItem
	{
		public string FieldID { get; set; }
		public string FieldName { get; set; }

		public CustomViewFieldItem()
		{
		}
	}
}
