/*
 * Gives the name, folder ID and parent list ID for a new list; PublicCreateRequest has the same
 * members.
 */
namespace DorvaZa.Lists
{
	public class MyListCreateRequest : ApiRequest
	{
        public string Name { get; set; }
		public string FolderID { get; set; }
		public string ParentListID { get; set; }

        public MyListCreateRequest()
		{
		}
	}
}
