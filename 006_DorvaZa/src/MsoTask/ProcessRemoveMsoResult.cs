namespace DorvaZa.MsoTask
{
	public partial class ProcessRemoveMsoResult : ProcessResultBase
	{
	}
}
