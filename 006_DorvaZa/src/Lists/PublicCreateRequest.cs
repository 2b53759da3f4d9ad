/*
 * Gives the name, folder ID and parent list ID for a new list; MyListCreateRequest has the same
 * members.
 */
namespace DorvaZa.Lists
{
	public class PublicCreateRequest : ApiRequest
	{
        public string Name { get; set; }
		public string FolderID { get; set; }
		public string ParentListID { get; set; }

        public PublicCreateRequest()
		{
		}
	}
}
