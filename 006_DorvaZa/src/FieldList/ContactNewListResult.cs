/*
 * Returns a single field list and reuses ContactEditStandardItem for each entry.
 */
using System.Collections.Generic;

namespace DorvaZa.FieldList
{
	public class ContactNewListResult
	{
        public List<ContactEditStandardItem> Fields { get; set; }

        public ContactNewListResult()
		{
		}
	}
}
