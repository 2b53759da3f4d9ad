/*
 * Reports, by EntryID, whether the removal was saved.
 */
namespace DorvaZa.ContactWebsiteLink
{
	public class ContactDeleteResult : PermissionDeniedBase
	{
		public string EntryID { get; set; } = "";
		public bool IsSaved { get; set; } = false;
	} // ContactDeleteResult
}
