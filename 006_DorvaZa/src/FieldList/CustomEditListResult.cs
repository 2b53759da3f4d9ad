/*
 * Pairs one edit-permission flag with the list of custom field entries.
 */
using System.Collections.Generic;

namespace DorvaZa.FieldList
{
	public class CustomEditListResult
	{
		public bool PermissionToEdit { get; set; }
		public List<CustomEditItem> Fields { get; set; }

		public CustomEditListResult()
		{
		}
	}
}
