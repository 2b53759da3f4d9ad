namespace DorvaZa.MsoTask
{
	public partial class ProcessAckNewResult : ProcessResultBase
	{
	}
}
