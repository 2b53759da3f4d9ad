/*
 * Reports the new panel's ID and an IsSaved flag, on top of PermissionDeniedBase.
 */
namespace DorvaZa.FieldPanel
{
	public class AddResult : PermissionDeniedBase
	{
		public string PanelID { get; set; }
		public bool IsSaved { get; set; }

		public AddResult()
		{
		}
	}
}
