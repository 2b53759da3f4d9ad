/*
 * Like GetContactRequest, but for many EntryIDs; both lists start null.
 */
using System.Collections.Generic;

namespace DorvaZa.ContactData
{
	public class GetListRequest : ApiRequest
	{
		public List<string> EntryIDs { get; set; } = null!;
		public List<FieldItem> Fields { get; set; } = null!;
	} // GetListRequest
}
