/*
 * Returns a list of GetAllItem, the type declared next to GetAllRequest.
 */
using System.Collections.Generic;

namespace DorvaZa.MsoClientContact
{
	public class GetAllResult : PermissionDeniedBase
	{
		public List<GetAllItem> Items { get; set; }

		public GetAllResult() { }
	}
}
