/*
 * Describes one standard field by ID, with a default value, a numeric text format and a list of
 * dropdown items.
 */
using System.Collections.Generic;

namespace DorvaZa.FieldList
{
	public class ContactEditStandardItem
	{
		public string FieldID { get; set; }
		public string DefaultValue { get; set; }
		public int TextFormat { get; set; }
		public List<Fields.DropdownItem> Dropdowns { get; set; }

		public ContactEditStandardItem()
		{
		}
	}
}
