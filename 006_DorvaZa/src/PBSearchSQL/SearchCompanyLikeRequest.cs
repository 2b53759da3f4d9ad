/*
 * Searches on company text, with the same size limit, folder scope and four filter groups as the
 * other searches, but with no sort-by-company flag.
 */
namespace DorvaZa.PBSearchSQL
{
	public class SearchCompanyLikeRequest : ApiRequest
	{
		public string Company { get; set; }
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
		
		public SearchCompanyLikeRequest() { }
	}
}
