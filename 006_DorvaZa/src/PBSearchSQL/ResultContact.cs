/*
 * Short result row made of the strings id, fn, ln and co, listed in SearchResultBase.
 */
namespace DorvaZa.PBSearchSQL
{
    public class ResultContact
    {
		public string id { get; set; }
		public string fn { get; set; }
		public string ln { get; set; }
		public string co { get; set; }

		public ResultContact() { }
	}
}
