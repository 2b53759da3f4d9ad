/*
 * Request that carries one MsoTaskItem on top of ProcessRequestBase.
 */
namespace DorvaZa.MsoTask
{
	public partial class ProcessNewRequest : ProcessRequestBase
	{
		public MsoTaskItem TaskItem { get; set; }
	}
}
