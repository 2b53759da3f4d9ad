/*
 * Pairs each panel value that can be changed with its own Update flag: the name, the inactive
 * state, the access level with its selected users, and the linked fields.
 */
using System.Collections.Generic;

namespace DorvaZa.FieldPanel
{
	public class EditSaveRequest : ApiRequest
	{
		public string PanelID { get; set; }
		public bool UpdatePanelName { get; set; }
		public string PanelName { get; set; }
		public bool UpdateIsInactive { get; set; }
		public bool IsInactive { get; set; }
		public bool UpdateAccessLevel { get; set; }
		public bool IsAccessLevelSelectUsers { get; set; }
		public List<Fields.UserItem> SelectedUsers { get; set; }
		public bool UpdateLinkedFields { get; set; }
		public List<LinkedFieldItem> LinkedFields { get; set; }

		public EditSaveRequest()
		{
		}
	}
}
