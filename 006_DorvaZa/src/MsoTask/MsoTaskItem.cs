/*
 * Holds one task record passed through the MsoTask request and result types, with string
 * properties that never return null and a set flag beside each optional date.
 */
using System;
namespace DorvaZa.MsoTask
{
	public class MsoTaskItem
	{
		public string _AccID;
		public string _ItemID;
		public string _Subject;
		public string _Body;
		/// <summary>
		/// Both the getter and the setter turn null into an empty string, so even a null written
		/// straight into the public _AccID field reads back as an empty string.
		/// </summary>
		public string AccID { get { return _AccID ?? ""; } set { _AccID = value ?? ""; } }
		public string ItemID { get { return _ItemID ?? ""; } set { _ItemID = value ?? ""; } }
		public DateTime CreationTime { get; set; }
		public DateTime LastModificationTime { get; set; }
		public string Subject { get { return _Subject ?? ""; } set { _Subject = value ?? ""; } }
		public Boolean StartDateSet { get; set; }
		public DateTime StartDate { get; set; }
		public Boolean DueDateSet { get; set; }
		public DateTime DueDate { get; set; }
		public Boolean DateCompletedSet { get; set; }
		public DateTime DateCompleted { get; set; }
		public int Sensitivity { get; set; }
		public int Importance { get; set; }
		public int Status { get; set; }
		public string Body { get { return _Body ?? ""; } set { _Body = value ?? ""; } }
	}
}
