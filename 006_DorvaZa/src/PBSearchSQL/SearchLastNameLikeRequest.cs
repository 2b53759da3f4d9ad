/*
 * Searches on last-name text, with a sort-by-company flag, a size limit, a folder scope and the
 * four filter groups the other searches share.
 */
namespace DorvaZa.PBSearchSQL
{
	public class SearchLastNameLikeRequest : ApiRequest
	{
		public string LastName { get; set; }
		public bool SortByCompany { get; set; }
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

		public SearchLastNameLikeRequest() { }
	}
}
