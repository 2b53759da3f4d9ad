/*
 * Names the list to fetch for editing by its ID.
 */
namespace DorvaZa.Lists
{
	public class PublicEditGetRequest : ApiRequest
	{
		public string ListID { get; set; }

		public PublicEditGetRequest()
		{
		}
	}
}
