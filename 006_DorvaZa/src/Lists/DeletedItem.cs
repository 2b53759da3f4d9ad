using System;
using DorvaZa.ListTypes;

namespace DorvaZa.Lists
{
	/// <summary>
	/// One deleted list, with where it sat and who deleted it, so it can be found and restored.
	/// </summary>
	public class DeletedItem
	{
        public string RootID { get; set; }
        /// <summary>
        /// Int code for the root's kind; the values are set elsewhere.
        /// </summary>
        public int RootType { get; set; }
        public string RootName { get; set; }
		public string FolderID { get; set; }
		public string FolderName { get; set; }
		/// <summary>
		/// When true, the ListID and ListName fields below name the parent list, not this one.
		/// </summary>
		public bool IsSubList { get; set; }
		public string ListID { get; set; }									// if IsSubList = true, then is the parent list
		public string ListName { get; set; }                                // if IsSubList = true, then is the parent list
		public string DeleteUid { get; set; }
		public string DeleteUserName { get; set; }
		/// <summary>
		/// Stored in UTC; convert before showing local time.
		/// </summary>
		public DateTime DeleteUTCDate { get; set; }
	}
}
