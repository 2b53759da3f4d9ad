/*
 * Email search request with a MaxCount cap. Its options are grouped by the existing comments, with
 * contact page filters first and send-to matching second. Send-to matching takes an Email, an
 * ExactEmail flag and optional first and last names, and the request can also sort by create date.
 */
namespace DorvaZa.PBSearch
{
	public partial class SearchEmailRequest : ApiRequest
    {
        public int MaxCount { get; set; }
        // for contact page emails
        public bool PublicAccessContactsOnly { get; set; }
        public bool FirstEmailOnly { get; set; }
        // for send to emails
        public bool ExactEmail { get; set; }
        public string Email { get; set; }
        /// <summary>
        /// Each IncludeExact flag sits directly above the name string it goes with.
        /// </summary>
        public bool IncludeExactFirstName { get; set; }
        public string FirstName { get; set; }
        public bool IncludeExactLastName { get; set; }
        public string LastName { get; set; }
        public bool SortByCreateDate { get; set; }
	}
}
