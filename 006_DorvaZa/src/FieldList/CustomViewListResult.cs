/*
 * Gives every field in one flat list, plus panels that each hold their own field list.
 */
using System.Collections.Generic;

namespace DorvaZa.FieldList
{
	public class CustomViewListResult
	{
		public List<CustomViewFieldItem> AllFields { get; set; }
		public List<CustomViewPanelItem> Panels { get; set; }

		public CustomViewListResult()
		{
		}
	}
}
