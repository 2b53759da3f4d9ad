/*
 * Gives a standard field's ID and name and its UTC edit time, paired with a bool that marks
 * whether that time is valid.
 */
using System;

namespace DorvaZa.FieldList
{
	public class StandardEditItem
	{
		public string FieldID { get; set; }
		public string FieldName { get; set; }
		public bool IsEditUTCDateValid { get; set; }
		public DateTime EditUTCDate { get; set; }

		public StandardEditItem()
		{
		}
	}
}
