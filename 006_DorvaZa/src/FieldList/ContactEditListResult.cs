/*
 * Groups standard fields, custom fields and panels into one result, where each panel holds a list
 * of field ID strings.
 */
using System.Collections.Generic;

namespace DorvaZa.FieldList
{
	public class ContactEditListResult
	{
        public List<ContactEditStandardItem> StandardFields { get; set; }
        public List<ContactEditCustomItem> CustomFields { get; set; }
        public List<ContactEditPanelItem> Panels { get; set; }

		public ContactEditListResult()
		{
		}
	}
}
