namespace DorvaZa.MsoTask
{
	public partial class ProcessNextChangeRequest : ProcessRequestBase
	{
	}
}
