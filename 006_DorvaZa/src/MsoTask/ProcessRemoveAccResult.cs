namespace DorvaZa.MsoTask
{
	public partial class ProcessRemoveAccResult : ProcessResultBase
	{
	}
}
