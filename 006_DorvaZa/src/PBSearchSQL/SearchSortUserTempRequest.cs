/*
 * Sorts results on up to three field IDs, each with its own descending flag, for a numeric item
 * type, then applies the usual size limit, folder scope and four filter groups.
 */
namespace DorvaZa.PBSearchSQL
{
	public class SearchSortUserTempRequest : ApiRequest
	{
		/// <summary>
		/// The three field IDs are matched by position with SortDescendingFieldID1 to
		/// SortDescendingFieldID3.
		/// </summary>
		public string FieldID1 { get; set; }
		public string FieldID2 { get; set; }
		public string FieldID3 { get; set; }
		public int ItemType { get; set; }
		public bool SortDescendingFieldID1 { get; set; }
		public bool SortDescendingFieldID2 { get; set; }
		public bool SortDescendingFieldID3 { get; set; }
		/// <summary>
		/// A flag set apart from the sort and filter members, with no link to them in this type.
		/// </summary>
		public bool ClearUserTempAfterSearch { get; set; }
		public int LimitSize { get; set; }
		public string FolderScopeID { get; set; }
		public bool IsSearchCampaign { get; set; }
		public string CampaignID { get; set; }
		public string CampaignActivity { get; set; }
		public bool IsSearchCampaignGroup { get; set; }
		public string CampaignGroupID { get; set; }
		public string CampaignGroupActivity { get; set; }
		public bool IsSearchWebsite { get; set; }
		public string WebsiteID { get; set; }
		public string WebsiteActivity { get; set; }
		public bool IsSearchImportFolder { get; set; }
		public string ImportFolderID { get; set; }

		public SearchSortUserTempRequest() { }
	}
}
