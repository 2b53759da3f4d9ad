/*
 * Returns the ID and name of the restored list.
 */
namespace DorvaZa.Lists
{
	public class UndeleteResult : PermissionDeniedBase
	{
		public string ListID { get; set; }
		public string ListName { get; set; }

		public UndeleteResult()
		{
		}
	}
}
