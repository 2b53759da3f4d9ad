/*
 * Reports whether the notation was saved and returns the item, null until set.
 */
namespace DorvaZa.ContactNotation
{
	public class AddResult : PermissionDeniedBase
	{
		public bool IsSaved { get; set; } = false;
		public ContactNotationItem Item { get; set; } = null!;
	} // AddResult
}
