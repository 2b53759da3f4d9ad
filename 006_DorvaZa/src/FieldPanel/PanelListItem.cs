/*
 * Shorter panel summary with the ID, name, inactive flag, and create and edit dates in plain and
 * UTC form; unlike PanelItem it has no user names.
 */
using System;


namespace DorvaZa.FieldPanel
{
	public class PanelListItem
	{
		public string PanelID { get; set; }
		public string PanelName { get; set; }
		public bool IsInactive { get; set; }
		public DateTime CreateDate { get; set; }
		public DateTime CreateUtcDate { get; set; }
		public DateTime EditDate { get; set; }
		public DateTime EditUtcDate { get; set; }

        public PanelListItem()
		{
		}
	}
}
