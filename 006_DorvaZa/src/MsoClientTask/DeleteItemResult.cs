/*
 * Echoes back the ItemID of the deleted item.
 */
namespace DorvaZa.MsoClientTask
{
	public class DeleteItemResult : PermissionDeniedBase
	{
		public string ItemID { get; set; }

		public DeleteItemResult()
		{
		}
	}
}
