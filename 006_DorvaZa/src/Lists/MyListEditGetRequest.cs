/*
 * Names the list to fetch for editing by its ID.
 */
namespace DorvaZa.Lists
{
	public class MyListEditGetRequest : ApiRequest
	{
		public string ListID { get; set; }

		public MyListEditGetRequest()
		{
		}
	}
}
