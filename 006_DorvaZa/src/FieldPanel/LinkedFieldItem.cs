/*
 * Gives the ID, name and inactive flag of a field linked to a panel.
 */
namespace DorvaZa.FieldPanel
{
	public class LinkedFieldItem
	{
		public string FieldID { get; set; }
		public string FieldName { get; set; }
		public bool IsInactive { get; set; }

		public LinkedFieldItem()
		{
		}
	}
}
