/*
 * Echoes both contact IDs and returns the new link's RecordID and whether it was saved.
 */
namespace DorvaZa.ContactReferralLink
{
	public class AddResult : PermissionDeniedBase
	{
		public string ReferredByEid { get; set; } = "";
		public string ReferredEid { get; set; } = "";
		public string RecordID { get; set; } = "";
		public bool IsSaved { get; set; } = false;
	} // AddResult
}
