namespace DorvaZa.MsoTask
{
	public partial class ProcessEditResult : ProcessResultBase
	{
	}
}
