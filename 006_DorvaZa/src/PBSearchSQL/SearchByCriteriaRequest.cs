/*
 * Searches by a list of criteria, where each entry is an ID with its data, together with a sort
 * flag, a size limit, a folder scope and four filter groups that the other search requests share.
 */
using System.Collections.Generic;

namespace DorvaZa.PBSearchSQL
{
	public class SearchByCriteriaRequest : ApiRequest
	{
		public List<SearchCriteriaID> CriteriaIDs { get; set; }
		public bool SortByCompany { get; set; }
		public int LimitSize { get; set; }
		public string FolderScopeID { get; set; }
		/// <summary>
		/// Each filter group begins with an IsSearch flag followed by its ID; the first three also
		/// carry an activity string.
		/// </summary>
		public bool IsSearchCampaign { get; set; }
		public string CampaignID { get; set; }
		public string CampaignActivity { get; set; }
		public bool IsSearchCampaignGroup { get; set; }
		public string CampaignGroupID { get; set; }
		public string CampaignGroupActivity { get; set; }
		public bool IsSearchWebsite { get; set; }
		public string WebsiteID { get; set; }
		public string WebsiteActivity { get; set; }
		/// <summary>
		/// The import folder group has only a flag and an ID, with no activity string.
		/// </summary>
		public bool IsSearchImportFolder { get; set; }
		public string ImportFolderID { get; set; }

		public SearchByCriteriaRequest() { }
	}
}
