/*
 * Asks for several settings of one user and topic in a single call, through a list of item keys.
 */
using System.Collections.Generic;

namespace DorvaZa.HeaderSetting
{
	public class GetListRequest : ApiRequest
	{
		public string UserID { get; set; }
		public string Topic { get; set; }
		public List<string> ItemKeys { get; set; }

		public GetListRequest()
		{
		}
	}
}
