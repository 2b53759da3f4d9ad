/*
 * Category link entry with its own and parent IDs, a name, an edit flag and a Level starting at 0.
 */
namespace DorvaZa.Contact
{
	public class CatLinkItem
	{
		public string CatID { get; set; } = "";
		public string ParentCatID { get; set; } = "";
		public string Name { get; set; } = "";
		public bool CanEditLink { get; set; } = false;
		public int Level { get; set; } = 0;
	} // CatLinkItem
}
