/*
 * Reports, by EntryID, whether the contact's links were saved.
 */
namespace DorvaZa.ContactWebsiteLink
{
	public class ContactAddResult : PermissionDeniedBase
	{
		public string EntryID { get; set; } = "";
		public bool IsSaved { get; set; } = false;
	} // ContactAddResult
}
