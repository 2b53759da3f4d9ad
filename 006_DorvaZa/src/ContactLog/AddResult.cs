/*
 * Reports whether the log entry was saved and returns it, null until set.
 */
namespace DorvaZa.ContactLog
{
	public class AddResult : PermissionDeniedBase
	{
		public bool IsSaved { get; set; } = false;
		public ContactLogItem Item { get; set; } = null!;
	} // AddResult
}
