/*
 * Shared, non-abstract base for every search result: four flags on how the rows are sorted, and
 * the list of ResultContact rows.
 */
using System.Collections.Generic;


namespace DorvaZa.PBSearchSQL
{
    public class SearchResultBase : PermissionDeniedBase
    {
		public bool IsSortedByName { get; set; }
		public bool IsSortedByCompany { get; set; }
		public bool IsSortedByFirstName { get; set; }
		public bool IsSortedByLastName { get; set; }
		public List<ResultContact> ResultContacts { get; set; }

		public SearchResultBase() { }
	}
}
