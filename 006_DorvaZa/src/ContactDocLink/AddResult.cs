/*
 * Reports whether the link was saved and returns the item, which is null until set.
 */
namespace DorvaZa.ContactDocLink
{
	public class AddResult : PermissionDeniedBase
	{
		public bool IsSaved { get; set; } = false;
		public ContactDocLinkItem Item { get; set; } = null!;
	} // AddResult
}
