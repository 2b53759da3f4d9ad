/*
 * Three edit-permission flags for a contact, each false until set.
 */
namespace DorvaZa.Contact
{
	public class RightsItem
	{
		public bool CanEditInfo { get; set; } = false;
		public bool CanEditNonInfo { get; set; } = false;
		public bool CanEditAccess { get; set; } = false;
	} // RightsItem
}
