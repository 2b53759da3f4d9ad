/*
 * Pairs one edit-permission flag with the list of standard field entries.
 */
using System.Collections.Generic;

namespace DorvaZa.FieldList
{
	public class StandardEditListResult
	{
		public bool PermissionToEdit { get; set; }
		public List<StandardEditItem> Fields { get; set; }

		public StandardEditListResult()
		{
		}
	}
}
