/*
 * Requests one contact by EntryID together with a list of FieldItem selections.
 */
using System.Collections.Generic;

namespace DorvaZa.ContactData
{
	public class GetContactRequest : ApiRequest
	{
		public string EntryID { get; set; } = "";
		public List<FieldItem> Fields { get; set; } = null!;
	} // GetContactRequest
}
