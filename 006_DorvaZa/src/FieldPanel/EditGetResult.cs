/*
 * Returns one panel's details with its selected users and linked fields, next to full lists of all
 * users and all fields built from the same two item types.
 */
using System.Collections.Generic;

namespace DorvaZa.FieldPanel
{
	public class EditGetResult : PermissionDeniedBase
	{

		public string PanelID { get; set; }
		public PanelItem Panel { get; set; }

		public List<Fields.UserItem> SelectedUsers { get; set; }
		public List<LinkedFieldItem> LinkedFields { get; set; }

		public List<Fields.UserItem> AllUsers { get; set; }
		public List<LinkedFieldItem> AllFields { get; set; }

		public EditGetResult()
		{
		}
	}
}
