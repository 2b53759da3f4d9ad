/*
 * Update outcome: the entry ID, an invalid-lock flag and whether the contact changed.
 */
namespace DorvaZa.Contact
{
	public class EditUpdateResult : PermissionDeniedBase
	{
		public string EntryID { get; set; } = "";
		public bool InvalidLockID { get; set; } = false;
		public bool IsChanged { get; set; } = false;
	} // EditUpdateResult
}
