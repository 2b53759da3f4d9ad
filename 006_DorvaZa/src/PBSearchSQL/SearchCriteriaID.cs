/*
 * Pairs one criteria ID with its data string.
 */
namespace DorvaZa.PBSearchSQL
{
	public class SearchCriteriaID
	{
		public string ItemID { get; set; }
		public string ItemData { get; set; }
		public SearchCriteriaID() { }
	}
}
