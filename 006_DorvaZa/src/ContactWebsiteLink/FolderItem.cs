/*
 * Pairs a website ID with a folder type that defaults to 0.
 */
namespace DorvaZa.ContactWebsiteLink
{
	public class FolderItem
	{
		public string WebsiteID { get; set; } = "";
		// 0 = Customer, 1 = Board
		public int FolderType { get; set; } = 0;
	} // FolderItem
}
