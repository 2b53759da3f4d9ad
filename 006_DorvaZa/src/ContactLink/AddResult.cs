/*
 * Reports whether the contact link was saved and returns it, null until set.
 */
namespace DorvaZa.ContactLink
{
	public class AddResult : PermissionDeniedBase
	{
		public bool IsSaved { get; set; } = false;
		public ContactLinkItem Item { get; set; } = null!;
	} // AddResult
}
