/*
 * Describes one custom field for contact editing: its ID and name, whether its value can be
 * edited, a set of value-type flags, a numeric text format and a list of dropdown items.
 */
using System.Collections.Generic;

namespace DorvaZa.FieldList
{
	public class ContactEditCustomItem
	{
		public string FieldID { get; set; }
		public string FieldName { get; set; }
		public bool CanEditValue { get; set; }
		/// <summary>
		/// These type flags sit side by side, and nothing here stops more than one from being true.
		/// </summary>
		public bool IsFieldText { get; set; }
		public bool IsFieldDate { get; set; }
		public bool IsFieldTime { get; set; }
		public bool IsFieldDateTime { get; set; }
		public bool IsFieldFloat { get; set; }
		public bool IsFieldPosInt { get; set; }
		public bool IsFieldInt { get; set; }
		public bool IsFieldCurrency { get; set; }
		public bool IsFieldBool { get; set; }
		public int TextFormat { get; set; }
		public List<Fields.DropdownItem> Dropdowns { get; set; }

		public ContactEditCustomItem()
		{
		}
	}
}
