/*
 * Reports, by WebsiteID, whether the list addition was saved.
 */
namespace DorvaZa.ContactWebsiteLink
{
	public class AddListResult : PermissionDeniedBase
	{
		public string WebsiteID { get; set; } = "";
		public bool IsSaved { get; set; } = false;
	} // AddListResult
}
