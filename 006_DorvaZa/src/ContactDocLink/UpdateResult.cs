/*
 * Echoes the RecordID and reports whether the update was saved.
 */
namespace DorvaZa.ContactDocLink
{
	public class UpdateResult : PermissionDeniedBase
	{
		public string RecordID { get; set; } = "";
		public bool IsSaved { get; set; } = false;
	} // UpdateResult
}
