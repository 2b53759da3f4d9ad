/*
 * Returns an IsSaved flag and the ImportID given to the new format.
 */
namespace DorvaZa.ImportFormat
{
	public class AddResult : PermissionDeniedBase
	{
		public bool IsSaved { get; set; }
		public string ImportID { get; set; }

		public AddResult()
		{
		}
	}
}
