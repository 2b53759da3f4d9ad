namespace DorvaZa.MsoTask
{
	public partial class ProcessAckDeleteResult : ProcessResultBase
	{
	}
}
