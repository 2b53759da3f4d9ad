/*
 * Reports the ItemID and an IsSaved flag.
 */
namespace DorvaZa.MsoClientTask
{
	public class SaveItemResult : PermissionDeniedBase
	{
		public string ItemID { get; set; }
		public bool IsSaved { get; set; }

		public SaveItemResult()
		{
		}
	}
}
