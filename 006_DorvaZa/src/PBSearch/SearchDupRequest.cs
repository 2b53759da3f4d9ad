/*
 * The four fields of SimpleRequest without its MyPhoneBook flag.
 */
namespace DorvaZa.PBSearch
{
	public partial class SearchDupRequest : ApiRequest
	{
        public int MaxCount { get; set; }
        public string FirstName { get; set; }
        public string LastName { get; set; }
        public string Company { get; set; }
	}
}
