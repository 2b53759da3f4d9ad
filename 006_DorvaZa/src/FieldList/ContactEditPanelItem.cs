/*
 * Names one panel and lists the IDs of its fields as plain strings.
 */
using System.Collections.Generic;

namespace DorvaZa.FieldList
{
	public class ContactEditPanelItem
	{
		public string PanelID { get; set; }
		public string PanelName { get; set; }
        public List<string> FieldIDs { get; set; }

		public ContactEditPanelItem()
		{
		}
	}
}
