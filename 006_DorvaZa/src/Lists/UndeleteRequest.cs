namespace DorvaZa.Lists
{
	public class UndeleteRequest : ApiRequest
	{
		/// <summary>
		/// Names the deleted list to restore.
		/// </summary>
		public string ListID { get; set; }
		/// <summary>
		/// If true, all sublists of this list will also be undeleted.  If false, just this list will be undeleted.
		/// </summary>
		public bool IncludeSubLists { get; set; }

		public UndeleteRequest()
		{
		}
	}
}
