/*
 * Lists one custom field for editing: its ID and name, an inactive flag, its type as a string, two
 * access-level flags, and UTC create and edit times.
 */
using System;

namespace DorvaZa.FieldList
{
	public class CustomEditItem
	{
		public string FieldID { get; set; }
		public string FieldName { get; set; }
		public bool IsInactive { get; set; }
		public string FieldType { get; set; }
		public bool IsAccessLevel_PrivateOnly { get; set; }
		public bool IsAccessLevel_PublicReadOnly { get; set; }
		public DateTime EditUTCDate { get; set; }
        public DateTime CreateUTCDate { get; set; }

		public CustomEditItem()
		{
		}
	}
}
