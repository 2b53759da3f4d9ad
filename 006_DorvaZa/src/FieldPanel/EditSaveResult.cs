/*
 * Reports the panel ID and an IsSaved flag, on top of PermissionDeniedBase.
 */
namespace DorvaZa.FieldPanel
{
	public class EditSaveResult : PermissionDeniedBase
	{
		public string PanelID { get; set; }
		public bool IsSaved { get; set; }

		public EditSaveResult()
		{
		}
	}
}
