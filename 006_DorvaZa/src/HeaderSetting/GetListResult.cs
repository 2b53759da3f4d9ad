/*
 * Echoes back the user ID and topic and returns the matching settings, each with its own keys.
 */
using System.Collections.Generic;

namespace DorvaZa.HeaderSetting
{
	public class GetListResult : PermissionDeniedBase
	{
		public string UserID { get; set; }
		public string Topic { get; set; }
		public List<HeaderSettingItem> HeaderSettings { get; set; }

		public GetListResult()
		{
		}
	}
}
