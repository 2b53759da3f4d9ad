namespace DorvaZa.MsoTask
{
	public partial class ProcessAckEditResult : ProcessResultBase
	{
	}
}
