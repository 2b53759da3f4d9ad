/*
 * Describes one mail command entry: a name and domain, a mail command with its separator, To, CC
 * and BCC subcommand strings, and flags for CC and BCC support.
 */
using System;
namespace DorvaZa.Options
{
	public partial class DesktopMailToItem
	{
		public String ItemID { get; set; }
		public String Name { get; set; }
		public String Domain { get; set; }
		public String MailCommand { get; set; }
		public String Separator { get; set; }
		public String SubcommandTo { get; set; }
		public String SubcommandCC { get; set; }
		public String SubcommandBCC { get; set; }
		public Boolean SupportsCC { get; set; }
		public Boolean SupportsBCC { get; set; }
		public DesktopMailToItem()
		{
		}
	}
}
