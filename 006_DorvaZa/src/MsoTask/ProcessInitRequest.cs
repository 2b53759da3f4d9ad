namespace DorvaZa.MsoTask
{
	public partial class ProcessInitRequest : ProcessRequestBase
	{
	}
}
