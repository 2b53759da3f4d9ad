/*
 * Returns the panel summaries as a list of PanelListItem.
 */
using System.Collections.Generic;

namespace DorvaZa.FieldPanel
{
	public class GetListResult : PermissionDeniedBase
	{
		public List<PanelListItem> Panels { get; set; }

		public GetListResult()
		{
		}
	}
}
