/*
 * Returns the mail command entries as a list of DesktopMailToItem.
 */
using System.Collections.Generic;
namespace DorvaZa.Options
{
	public partial class DesktopMailToResult: PermissionDeniedBase
	{
		public List<DesktopMailToItem> Items { get; set; }
		public DesktopMailToResult()
		{
		}
	}
}
