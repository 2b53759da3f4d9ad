/*
 * Result that returns a ResponseAccID together with one MsoTaskItem.
 */
namespace DorvaZa.MsoTask
{
	public partial class ProcessNextChangeResult : ProcessResultBase
	{
		public string ResponseAccID { get; set; }
		public MsoTaskItem TaskItem { get; set; }
	}
}
