/*
 * Asks for deleted contacts, capped by MaxCount and DaysBack, with an optional filter on a list of
 * UserIDs.
 */
using System.Collections.Generic;
namespace DorvaZa.PBSearch
{
	public partial class DeletedContactRequest : ApiRequest
	{
        public bool SearchByOwnerUserID { get; set; }
        public List<string> UserIDs { get; set; }
        public int MaxCount { get; set; }
        public int DaysBack { get; set; }
	}
}
