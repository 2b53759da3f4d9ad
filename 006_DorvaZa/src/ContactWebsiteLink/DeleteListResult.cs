/*
 * Reports, by WebsiteID, whether the list removal was saved.
 */
namespace DorvaZa.ContactWebsiteLink
{
	public class DeleteListResult : PermissionDeniedBase
	{
		public string WebsiteID { get; set; } = "";
		public bool IsSaved { get; set; } = false;
	} // DeleteListResult
}
