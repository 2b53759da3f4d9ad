/*
 * Names a panel and holds full field entries, where ContactEditPanelItem holds only field IDs.
 */
using System.Collections.Generic;

namespace DorvaZa.FieldList
{
	public class CustomViewPanelItem
	{
		public string PanelID { get; set; }
		public string PanelName { get; set; }
		public List<CustomViewFieldItem> FieldList { get; set; }

		public CustomViewPanelItem()
		{
		}
	}
}
