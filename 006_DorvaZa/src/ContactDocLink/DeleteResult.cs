/*
 * Echoes the RecordID and reports whether the deletion was saved.
 */
namespace DorvaZa.ContactDocLink
{
	public class DeleteResult : PermissionDeniedBase
	{
		public string RecordID { get; set; } = "";
		public bool IsSaved { get; set; } = false;
	} // DeleteResult
}
