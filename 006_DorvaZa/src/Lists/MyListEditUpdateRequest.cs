/*
 * Gives the list ID and the new name to store for it.
 */
namespace DorvaZa.Lists
{
	public class MyListEditUpdateRequest : ApiRequest
	{
		public string ListID { get; set; }
		public string Name { get; set; }

		public MyListEditUpdateRequest()
		{
		}
	}
}
