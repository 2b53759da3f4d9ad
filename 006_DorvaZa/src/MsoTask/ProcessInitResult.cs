namespace DorvaZa.MsoTask
{
	public partial class ProcessInitResult : ProcessResultBase
	{
	}
}
