/*
 * Request keyed by lists of entry, user-folder and company-folder IDs; each list is null unless
 * assigned.
 */
using System.Collections.Generic;

namespace DorvaZa.ContactData
{
	public class GetColorListRequest : ApiRequest
	{
		public List<string> EntryIDs { get; set; } = null!;
		public List<string> UserFolderIDs { get; set; } = null!;
		public List<string> CompanyFolderIDs { get; set; } = null!;
	} // GetColorListRequest
}
