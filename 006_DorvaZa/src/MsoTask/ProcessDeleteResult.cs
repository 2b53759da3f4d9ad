namespace DorvaZa.MsoTask
{
	public partial class ProcessDeleteResult : ProcessResultBase
	{
	}
}
