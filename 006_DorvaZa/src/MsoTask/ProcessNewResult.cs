namespace DorvaZa.MsoTask
{
	public partial class ProcessNewResult : ProcessResultBase
	{
	}
}
